Imports System.Drawing.Printing
Imports Microsoft.Win32
Imports System.Math

Partial Public Class frmDevReader
    Inherits System.Windows.Forms.Form

#Region " Save Access Door Information "

    ''' ----------------------------------------------------------------------------
    ''' Function    : SaveReader
    ''' 
    ''' Description : Save access door information into the database
    ''' 
    ''' Parameters  : NIL
    ''' Returns     : True - Successful 
    '''               False - Fail
    ''' 
    ''' Notes       : NIL
    ''' ----------------------------------------------------------------------------
    Private Function SaveReader() As Boolean

        ' SaveReader first builds every SQL string it may need, then runs them one at a time in a
        ' fixed order: the Reader row, the terminal server delete, the floor map row, the default
        ' timezone, timer and lift rows, and finally the access setup. Each failing step shows a
        ' message and returns False. Statements that already ran are not undone by this method, so
        ' a failure part way leaves the earlier rows written.
        Try

            '------------------
            ' Reader Format 
            '------------------
            If ((arrModule.IndexOf("Demo") >= 0) Or (arrModule.IndexOf("CarParkLimit") >= 0) Or (arrModule.IndexOf("LiftLimit") >= 0)) Then
                ' Check whether the control is allowed to be assigned to this reader
                If (LimitCtrl(RetrieveControllerValue(cboDevRdr_RdrType.SelectedItem)) = False) Then
                    ' Exit Try skips the rest of the Try block and reaches End Function without a
                    ' Return, so the function returns False, the Boolean default. LimitCtrl has
                    ' already shown the user why the device is refused.
                    Exit Try
                End If
            End If

            ' Each branch of the first Select fills only the strings that its later steps run.
            ' strDelTSSQL stays empty unless an edit finds a stored comm type 3 row, and
            ' strDefLiftFlrRelSQL is built only for a new lift.
            Dim strRdrSQL As String = ""
            Dim strLocateSQL As String = ""
            Dim strDefTzSQL As String = ""
            Dim strDefNoTzSQL As String = ""
            Dim strDefTimeSQL As String = ""
            Dim strDefNoTimeSQL As String = ""
            Dim strDefLiftFlrZoneSQL As String = ""
            Dim strDefNoLiftFlrZoneSQL As String = ""
            Dim strDefLiftFlrSelSQL As String = ""
            Dim strDefNoLiftFlrSelSQL As String = ""
            Dim strDefLiftFlrRelSQL As String = ""
            Dim strDelTSSQL As String = ""
            Dim intCMT As Integer
            Dim strTSTag As String
            Dim strEventType As String
            Dim strLRTZ As String
            Dim strTZPin As String

            ' The list position maps to the stored comm type, the reverse of LoadReaderInfo. Index
            ' 0 gives 1 and index 1 gives 2. Any other index, including -1 when nothing is
            ' selected, gives 3.
            intCMT = 0

            If (cboDevRdr_CommType.SelectedIndex = 0) Then
                intCMT = 1
            ElseIf (cboDevRdr_CommType.SelectedIndex = 1) Then
                intCMT = 2
            Else
                intCMT = 3
            End If
         
            strTSTag = ""
            strLRTZ = ""
            strTZPin = ""
            strEventType = ""

            ' Comm type 1 stores an empty TermSvrTag.
            If (intCMT = 1) Then
                strTSTag = ""
            ElseIf (intCMT = 2) Then
                ' If no terminal server is selected, SelectedItem is Nothing and ToString throws.
                ' The Catch then logs the error and the function returns False.
                strTSTag = cboDevRdr_TS.SelectedItem.ToString
            ElseIf (intCMT = 3) Then
                ' Comm type 3 stores the form's CurTSTag value. LoadReaderInfo reads this column
                ' back as the source of the IP address fields.
                strTSTag = CurTSTag
            End If

            ' An empty lock release timezone is stored as "NoAccTZ", the same name the new row
            ' uses for its last column.
            strLRTZ = cboDevRdr_LRTZ.Text
            If (strLRTZ = "") Then
                strLRTZ = "NoAccTZ"
            End If

            ' An empty PIN timezone falls back to "NoAccTZ" in the same way.
            strTZPin = cboDevRdr_TZPin.Text
            If (strTZPin = "") Then
                strTZPin = "NoAccTZ"
            End If

            ' The first event type is stored as "99" rather than "0", and LoadReaderInfo maps 99
            ' back to index 0. Any other index is stored as its own number, so index 3 is saved as
            ' "3".
            If (cboDevRdr_EventType.SelectedIndex = 0) Then
                strEventType = "99"
            Else
                strEventType = cboDevRdr_EventType.SelectedIndex.ToString.Trim
            End If

            ' "N" builds INSERT statements for a new reader. "E" builds UPDATE statements keyed on
            ' the tag in the text box.
            Select Case RdrMode

                Case "N"c

                    ' The INSERT has no column list, so the values must follow the Reader table's
                    ' column order. This is the same order LoadReaderInfo selects, followed by
                    ' three more fixed values. PINOffset is always '00' and InhibitAccess is
                    ' always '0'. Numbers are padded to two digits: unit 5 becomes "05" and a lock
                    ' release time of "7" becomes "07", while 100 stays "100". Text that CInt
                    ' cannot convert, such as an empty box, throws, and the Catch returns False.
                    strRdrSQL = "INSERT INTO Reader VALUES (" & _
                                "'" & txtDevRdr_RdrTag.Text.Trim.Replace("'", "''") & "', " & _
                                "'" & String.Format("{0:00}", nudDevRdr_UnitNo.Value) & "', " & _
                                "'" & RetrieveControllerValue(cboDevRdr_RdrType.SelectedItem) & "', " & _
                                "'" & txtDevRdr_Desc.Text.Trim.Replace("'", "''") & "', " & _
                                "'" & cboDevRdr_AreaIn.Text.Trim.Replace("'", "''") & "', " & _
                                "'" & cboDevRdr_AreaOut.Text.Trim.Replace("'", "''") & "', " & _
                                "'00', " & _
                                "'" & String.Format("{0:00}", CInt(txtDevRdr_LRTime.Text.Trim)) & "', " & _
                                "'" & strLRTZ.Replace("'", "''") & "', " & _
                                "'" & cboDevRdr_AutoLR.SelectedIndex.ToString & "', " & _
                                "'" & strTZPin.Replace("'", "''") & "', " & _
                                "'" & cboDevRdr_LocalAPB.SelectedIndex.ToString & "', " & _
                                "'0', " & _
                                "'" & cboDevRdr_CardDB.SelectedIndex.ToString & "', " & _
                                "'" & cboDevRdr_Card_PIN.SelectedIndex.ToString & "', " & _
                                "'" & cboDevRdr_DoorSensor.SelectedIndex.ToString & "', " & _
                                "'" & strEventType & "', " & _
                                "'" & String.Format("{0:00}", CInt(txtDevRdr_EventDuration.Text.Trim)) & "', " & _
                                "'" & cboDevRdr_Keypad_Type.SelectedIndex.ToString.Trim & "', " & _
                                "'" & FlrPlanTag & "', " & _
                                "'" & String.Format("{0:00}", CInt(txtDevRdr_DOT.Text.Trim)) & "', " & _
                                "'" & intCMT & "', " & _
                                "'" & strTSTag & "', " & _
                                "'0','0','NoAccTZ')"

                    ' The floor map row stores the floor plan tag, the device kind "R", the reader
                    ' tag and the CurrentLoc X and Y coordinates as text.
                    strLocateSQL = "INSERT INTO FloorDeviceMap VALUES ('" & _
                                FlrPlanTag & "', " & _
                                "'R', " & _
                                "'" + txtDevRdr_RdrTag.Text.Trim.Replace("'", "''") + "', " & _
                                "'" & CurrentLoc.X & "', " & _
                                "'" & CurrentLoc.Y & "', " & _
                                "'1')"

                    ' Every new reader gets two timezone rows: slot '01' is FreeAccTZ and slot
                    ' '02' is NoAccTZ. In this table the tag comes first.
                    strDefTzSQL = "INSERT INTO ReaderTimezone VALUES (" & _
                                  "'" + txtDevRdr_RdrTag.Text.Trim.Replace("'", "''") + "', " & _
                                  "'01', " & _
                                  "'FreeAccTZ')"

                    strDefNoTzSQL = "INSERT INTO ReaderTimezone VALUES (" & _
                                      "'" + txtDevRdr_RdrTag.Text.Trim.Replace("'", "''") + "', " & _
                                      "'02', " & _
                                      "'NoAccTZ')"

                    ' In ReaderTimer the slot number comes before the tag, the reverse of
                    ' ReaderTimezone.
                    strDefTimeSQL = "INSERT INTO ReaderTimer VALUES (" & _
                                      "'01', " & _
                                      "'" + txtDevRdr_RdrTag.Text.Trim.Replace("'", "''") + "', " & _
                                      "'FreeAccTimer')"

                    strDefNoTimeSQL = "INSERT INTO ReaderTimer VALUES (" & _
                                      "'02', " & _
                                      "'" + txtDevRdr_RdrTag.Text.Trim.Replace("'", "''") + "', " & _
                                      "'NoAccTimer')"

                    ' Only lift readers get default floor rows. Zone rows put the slot after the
                    ' tag, and selection rows put the name before the slot.
                    If (sReaderType(cboDevRdr_RdrType.SelectedItem) = "Lift") Then

                        strDefLiftFlrZoneSQL = "INSERT INTO LiftFlrZone VALUES (" & _
                                          "'" + txtDevRdr_RdrTag.Text.Trim.Replace("'", "''") + "', " & _
                                          "'01', " & _
                                          "'AllFloorZone')"

                        strDefNoLiftFlrZoneSQL = "INSERT INTO LiftFlrZone VALUES (" & _
                                              "'" + txtDevRdr_RdrTag.Text.Trim.Replace("'", "''") + "', " & _
                                              "'02', " & _
                                              "'NoFloorZone')"

                        strDefLiftFlrSelSQL = "INSERT INTO LiftFlrSelection VALUES (" & _
                                        "'" + txtDevRdr_RdrTag.Text.Trim.Replace("'", "''") + "', " & _
                                        "'AllFloors', " & _
                                        "'01')"


                        strDefNoLiftFlrSelSQL = "INSERT INTO LiftFlrSelection VALUES (" & _
                                        "'" + txtDevRdr_RdrTag.Text.Trim.Replace("'", "''") + "', " & _
                                        "'NoFloors', " & _
                                        "'02')"

                        ' The floor release row holds the tag, two strings of 32 '0' characters
                        ' and two empty values. It is written only for a new lift; edit mode never
                        ' builds it.
                        strDefLiftFlrRelSQL = "INSERT INTO FloorRelease VALUES (" & _
                                        "'" + txtDevRdr_RdrTag.Text.Trim.Replace("'", "''") + "'," & _
                                        "'00000000000000000000000000000000', " & _
                                        "'00000000000000000000000000000000','','')"

                    End If

                ' Both edit branches build the same Reader, floor map and lift statements. They
                ' differ only in the terminal server lookup, which runs when the new comm type is
                ' not 3.
                Case "E"c
                    Dim strCheckReader As String = ""
                    Dim ListIp As New ArrayList

                    If (intCMT <> 3) Then
                        ' The lookup uses the form's ReaderTag value and matches only a stored row
                        ' whose CommType is still '3'. So only a change away from comm type 3
                        ' finds a terminal server to remove.
                        strCheckReader = "SELECT TermSvrTag FROM Reader Where ReaderTag ='" & ReaderTag & "' And CommType ='3'"
                        If SQL.ExecuteSQLQuery(strCheckReader, ListIp) = False Then
                            MsgBox("Unable to detect ip from database", MsgBoxStyle.Exclamation)
                            ' A failed lookup ends the save before anything is written, and the
                            ' function returns False.
                            Exit Try
                        Else
                            If ListIp.Count > 0 Then
                                ' Rows come back with their fields joined by "|". The first and
                                ' only field is the stored TermSvrTag.
                                Dim IpArray() As String = Split(ListIp(0), "|")
                                strDelTSSQL = "DELETE FROM TerminalServer WHERE TermSvrTag = '" & IpArray(0) & "'"
                            End If

                            ' The UPDATE leaves the ReaderTag column unchanged. The row is found
                            ' by the text box's tag, so the tag itself cannot be changed through
                            ' this statement.
                            strRdrSQL = "UPDATE Reader SET " & _
                                         "UnitNo = '" & String.Format("{0:00}", nudDevRdr_UnitNo.Value) & "', " & _
                                         "ControllerType = '" & RetrieveControllerValue(cboDevRdr_RdrType.SelectedItem) & "', " & _
                                         "Description = '" & txtDevRdr_Desc.Text.Trim.Replace("'", "''") & "', " & _
                                         "AreaIN = '" & cboDevRdr_AreaIn.Text.Replace("'", "''") & "', " & _
                                         "AreaOUT = '" & cboDevRdr_AreaOut.Text.Replace("'", "''") & "', " & _
                                         "PINOffset = '00', " & _
                                         "LockReleaseTime = '" & String.Format("{0:00}", CInt(txtDevRdr_LRTime.Text.Trim)) & "', " & _
                                         "ATZ_LockRelease = '" & strLRTZ.Replace("'", "''") & "', " & _
                                         "Enable_ATZLR = '" & cboDevRdr_AutoLR.SelectedIndex.ToString & "', " & _
                                         "ATZ_PIN = '" & strTZPin.Replace("'", "''") & "', " & _
                                         "AntiPassback = '" & cboDevRdr_LocalAPB.SelectedIndex.ToString & "', " & _
                                         "InhibitAccess = '0', " & _
                                         "CardDatabase = '" & cboDevRdr_CardDB.SelectedIndex.ToString & "', " & _
                                         "CardPIN = '" & cboDevRdr_Card_PIN.SelectedIndex.ToString & "', " & _
                                         "DoorSensor = '" & cboDevRdr_DoorSensor.SelectedIndex.ToString & "', " & _
                                         "EventType = '" & strEventType & "', " & _
                                         "EventDuration = '" & String.Format("{0:00}", CInt(txtDevRdr_EventDuration.Text)) & "', " & _
                                         "KeypadType = '" & cboDevRdr_Keypad_Type.SelectedIndex.ToString.Trim & "', " & _
                                         "FloorPlan = '" & FlrPlanTag & "', " & _
                                         "DoorOpenTime = '" & String.Format("{0:00}", CInt(txtDevRdr_DOT.Text)) & "', " & _
                                         "CommType = '" & intCMT & "', " & _
                                         "TermSvrTag = '" & strTSTag & "' " & _
                                         "WHERE ReaderTag = '" & txtDevRdr_RdrTag.Text.Replace("'", "''") & "'"

                            ' The map row is matched by DeviceTag alone and gets the current floor
                            ' plan and coordinates.
                            strLocateSQL = "UPDATE FloorDeviceMap SET " & _
                                        "FlrPlanTag = '" & FlrPlanTag & "', " & _
                                        "FlrCoX = '" & CurrentLoc.X & "', " & _
                                        "FlrCoY = '" & CurrentLoc.Y & "' " & _
                                        "WHERE DeviceTag = '" & txtDevRdr_RdrTag.Text.Trim.Replace("'", "''") & "'"

                            If (sReaderType(cboDevRdr_RdrType.SelectedItem) = "Lift") Then

                                ' Each lift statement is an IF count = 0 INSERT batch. A lift
                                ' saved again keeps a single row per default, and a reader newly
                                ' switched to lift gets all four rows.
                                strDefLiftFlrZoneSQL = "If ((SELECT Count(FlrZoneTag) FROM LiftFlrZone WHERE LiftTag = '" & txtDevRdr_RdrTag.Text.Trim.Replace("'", "''") & "' AND FlrZoneTag = 'AllFloorZone') = 0) INSERT INTO LiftFlrZone VALUES (" & _
                                               "'" + txtDevRdr_RdrTag.Text.Trim.Replace("'", "''") + "', " & _
                                               "'01', " & _
                                               "'AllFloorZone')"

                                strDefNoLiftFlrZoneSQL = "If ((SELECT Count(FlrZoneTag) FROM LiftFlrZone WHERE LiftTag = '" & txtDevRdr_RdrTag.Text.Trim.Replace("'", "''") & "' AND FlrZoneTag = 'NoFloorZone') = 0) INSERT INTO LiftFlrZone VALUES (" & _
                                                      "'" + txtDevRdr_RdrTag.Text.Trim.Replace("'", "''") + "', " & _
                                                      "'02', " & _
                                                      "'NoFloorZone')"

                                strDefLiftFlrSelSQL = "If ((SELECT Count(FlrSelTag) FROM LiftFlrSelection WHERE LiftTag = '" & txtDevRdr_RdrTag.Text.Trim.Replace("'", "''") & "' AND FlrSelTag = 'AllFloors') = 0) INSERT INTO LiftFlrSelection VALUES (" & _
                                                "'" + txtDevRdr_RdrTag.Text.Trim.Replace("'", "''") + "', " & _
                                                "'AllFloors', " & _
                                                "'01')"

                                strDefNoLiftFlrSelSQL = "If ((SELECT Count(FlrSelTag) FROM LiftFlrSelection WHERE LiftTag = '" & txtDevRdr_RdrTag.Text.Trim.Replace("'", "''") & "' AND FlrSelTag = 'NoFloors') = 0) INSERT INTO LiftFlrSelection VALUES (" & _
                                                "'" + txtDevRdr_RdrTag.Text.Trim.Replace("'", "''") + "', " & _
                                                "'NoFloors', " & _
                                                "'02')"

                            Else

                                ' For a non-lift the two zone variables hold DELETE statements
                                ' that remove every LiftFlrZone and LiftFlrSelection row for this
                                ' tag. This clears floor rows left from an earlier lift type. The
                                ' two selection variables stay empty and are not run.
                                strDefLiftFlrZoneSQL = "DELETE FROM LiftFlrZone WHERE " & _
                                                       "LiftTag = '" + txtDevRdr_RdrTag.Text.Trim.Replace("'", "''") + "'"

                                strDefNoLiftFlrZoneSQL = "DELETE FROM LiftFlrSelection WHERE " & _
                                                         "LiftTag = '" + txtDevRdr_RdrTag.Text.Trim.Replace("'", "''") + "'"
                            End If

                        End If
                    Else

                        ' With comm type 3 kept or chosen, no terminal server row is removed.
                        ' Otherwise the statements match the branch above.
                        strRdrSQL = "UPDATE Reader SET " & _
                                        "UnitNo = '" & String.Format("{0:00}", nudDevRdr_UnitNo.Value) & "', " & _
                                        "ControllerType = '" & RetrieveControllerValue(cboDevRdr_RdrType.SelectedItem) & "', " & _
                                        "Description = '" & txtDevRdr_Desc.Text.Trim.Replace("'", "''") & "', " & _
                                        "AreaIN = '" & cboDevRdr_AreaIn.Text.Replace("'", "''") & "', " & _
                                        "AreaOUT = '" & cboDevRdr_AreaOut.Text.Replace("'", "''") & "', " & _
                                        "PINOffset = '00', " & _
                                        "LockReleaseTime = '" & String.Format("{0:00}", CInt(txtDevRdr_LRTime.Text.Trim)) & "', " & _
                                        "ATZ_LockRelease = '" & strLRTZ.Replace("'", "''") & "', " & _
                                        "Enable_ATZLR = '" & cboDevRdr_AutoLR.SelectedIndex.ToString & "', " & _
                                        "ATZ_PIN = '" & strTZPin.Replace("'", "''") & "', " & _
                                        "AntiPassback = '" & cboDevRdr_LocalAPB.SelectedIndex.ToString & "', " & _
                                        "InhibitAccess = '0', " & _
                                        "CardDatabase = '" & cboDevRdr_CardDB.SelectedIndex.ToString & "', " & _
                                        "CardPIN = '" & cboDevRdr_Card_PIN.SelectedIndex.ToString & "', " & _
                                        "DoorSensor = '" & cboDevRdr_DoorSensor.SelectedIndex.ToString & "', " & _
                                        "EventType = '" & strEventType & "', " & _
                                        "EventDuration = '" & String.Format("{0:00}", CInt(txtDevRdr_EventDuration.Text)) & "', " & _
                                        "KeypadType = '" & cboDevRdr_Keypad_Type.SelectedIndex.ToString.Trim & "', " & _
                                        "FloorPlan = '" & FlrPlanTag & "', " & _
                                        "DoorOpenTime = '" & String.Format("{0:00}", CInt(txtDevRdr_DOT.Text)) & "', " & _
                                        "CommType = '" & intCMT & "', " & _
                                        "TermSvrTag = '" & strTSTag & "' " & _
                                        "WHERE ReaderTag = '" & txtDevRdr_RdrTag.Text.Replace("'", "''") & "'"

                        strLocateSQL = "UPDATE FloorDeviceMap SET " & _
                                    "FlrPlanTag = '" & FlrPlanTag & "', " & _
                                    "FlrCoX = '" & CurrentLoc.X & "', " & _
                                    "FlrCoY = '" & CurrentLoc.Y & "' " & _
                                    "WHERE DeviceTag = '" & txtDevRdr_RdrTag.Text.Trim.Replace("'", "''") & "'"

                        If (sReaderType(cboDevRdr_RdrType.SelectedItem) = "Lift") Then

                            strDefLiftFlrZoneSQL = "If ((SELECT Count(FlrZoneTag) FROM LiftFlrZone WHERE LiftTag = '" & txtDevRdr_RdrTag.Text.Trim.Replace("'", "''") & "' AND FlrZoneTag = 'AllFloorZone') = 0) INSERT INTO LiftFlrZone VALUES (" & _
                                           "'" + txtDevRdr_RdrTag.Text.Trim.Replace("'", "''") + "', " & _
                                           "'01', " & _
                                           "'AllFloorZone')"

                            strDefNoLiftFlrZoneSQL = "If ((SELECT Count(FlrZoneTag) FROM LiftFlrZone WHERE LiftTag = '" & txtDevRdr_RdrTag.Text.Trim.Replace("'", "''") & "' AND FlrZoneTag = 'NoFloorZone') = 0) INSERT INTO LiftFlrZone VALUES (" & _
                                                  "'" + txtDevRdr_RdrTag.Text.Trim.Replace("'", "''") + "', " & _
                                                  "'02', " & _
                                                  "'NoFloorZone')"

                            strDefLiftFlrSelSQL = "If ((SELECT Count(FlrSelTag) FROM LiftFlrSelection WHERE LiftTag = '" & txtDevRdr_RdrTag.Text.Trim.Replace("'", "''") & "' AND FlrSelTag = 'AllFloors') = 0) INSERT INTO LiftFlrSelection VALUES (" & _
                                            "'" + txtDevRdr_RdrTag.Text.Trim.Replace("'", "''") + "', " & _
                                            "'AllFloors', " & _
                                            "'01')"

                            strDefNoLiftFlrSelSQL = "If ((SELECT Count(FlrSelTag) FROM LiftFlrSelection WHERE LiftTag = '" & txtDevRdr_RdrTag.Text.Trim.Replace("'", "''") & "' AND FlrSelTag = 'NoFloors') = 0) INSERT INTO LiftFlrSelection VALUES (" & _
                                            "'" + txtDevRdr_RdrTag.Text.Trim.Replace("'", "''") + "', " & _
                                            "'NoFloors', " & _
                                            "'02')"

                        Else

                            strDefLiftFlrZoneSQL = "DELETE FROM LiftFlrZone WHERE " & _
                                                   "LiftTag = '" + txtDevRdr_RdrTag.Text.Trim.Replace("'", "''") + "'"

                            strDefNoLiftFlrZoneSQL = "DELETE FROM LiftFlrSelection WHERE " & _
                                                     "LiftTag = '" + txtDevRdr_RdrTag.Text.Trim.Replace("'", "''") + "'"
                        End If
                    End If

            End Select

            ' Save reader into database
            If (SQL.ExecuteSQLCommand(strRdrSQL) = False) Then
                ' A failed Reader write stops the save before any other table is touched.
                MsgBox("Unable to save door information into the database", MsgBoxStyle.Exclamation, FrmTitle)

                ' Write fail processing information to the log
                LOG.WriteErrLog(0, "frmDevReader - SaveReader : " & _
                                "Failed to save info to Reader table <" & strRdrSQL & ">")

                Return False
            End If

            ' Remove the terminal server no longer used by this reader
            If (strDelTSSQL <> "") Then
                ' A failed terminal server delete is only logged. The save still continues with
                ' the floor map.
                If (SQL.ExecuteSQLCommand(strDelTSSQL) = False) Then
                    ' Write fail processing information to the log
                    LOG.WriteErrLog(0, "frmDevReader - SaveReader : " & _
                                    "Failed to delete info from TerminalServer table <" & strDelTSSQL & ">")
                End If
            End If

            ' Save reader location into database
            If (SQL.ExecuteSQLCommand(strLocateSQL) = False) Then
                ' At this point the Reader row is already saved, so returning here leaves a reader
                ' without a current map entry.
                MsgBox("Unable to save door location into the database", MsgBoxStyle.Exclamation, FrmTitle)

                ' Write fail processing information to the log
                LOG.WriteErrLog(0, "frmDevReader - SaveReader : " & _
                                "Failed to save info to FloorDeviceMap table <" & strLocateSQL & ">")

                Return False
            End If


            ' RdrMode is compared with "N" here, matching the Case "N"c above. New readers run the
            ' two timezone rows, then the two timer rows, then the lift rows, stopping at the
            ' first failure.
            If (RdrMode = "N") Then
                ' Save default reader timezone into database
                If (SQL.ExecuteSQLCommand(strDefTzSQL) = False) Then
                    MsgBox("Unable to save door timezone into the database", MsgBoxStyle.Exclamation, FrmTitle)

                    ' Write fail processing information to the log
                    LOG.WriteErrLog(0, "frmDevReader - SaveReader : " & _
                                    "Failed to save info to ReaderTimezone table <" & strDefTzSQL & ">")

                    Return False
                End If

                ' Save default reader timezone into database
                If (SQL.ExecuteSQLCommand(strDefNoTzSQL) = False) Then
                    MsgBox("Unable to save door timezone into the database", MsgBoxStyle.Exclamation, FrmTitle)

                    ' Write fail processing information to the log
                    LOG.WriteErrLog(0, "frmDevReader - SaveReader : " & _
                                    "Failed to save info to ReaderTimezone table <" & strDefNoTzSQL & ">")

                    Return False
                End If

                ' Save default reader timer into database
                If (SQL.ExecuteSQLCommand(strDefTimeSQL) = False) Then
                    MsgBox("Unable to save door timer into the database", MsgBoxStyle.Exclamation, FrmTitle)

                    ' Write fail processing information to the log
                    LOG.WriteErrLog(0, "frmDevReader - SaveReader : " & _
                                    "Failed to save info to ReaderTimer table <" & strDefTimeSQL & ">")

                    Return False
                End If

                ' Save default reader timer into database
                If (SQL.ExecuteSQLCommand(strDefNoTimeSQL) = False) Then
                    MsgBox("Unable to save door timer into the database", MsgBoxStyle.Exclamation, FrmTitle)

                    ' Write fail processing information to the log
                    LOG.WriteErrLog(0, "frmDevReader - SaveReader : " & _
                                    "Failed to save info to ReaderTimer table <" & strDefNoTimeSQL & ">")

                    Return False
                End If

                ' A new lift runs five statements: the two zone rows, the two selection rows and
                ' the floor release row, in that order.
                If (sReaderType(cboDevRdr_RdrType.SelectedItem) = "Lift") Then

                    ' Save default lift floor zone into the database
                    If (SQL.ExecuteSQLCommand(strDefLiftFlrZoneSQL) = False) Then
                        MsgBox("Unable to save lift floor zone into the database", MsgBoxStyle.Exclamation, FrmTitle)

                        ' Write fail processing information to the log
                        LOG.WriteErrLog(0, "frmDevReader - SaveReader : " & _
                                        "Failed to save info to LiftFlrZone table <" & strDefLiftFlrZoneSQL & ">")

                        Return False
                    End If

                    ' Save default lift floor zone into the database
                    If (SQL.ExecuteSQLCommand(strDefNoLiftFlrZoneSQL) = False) Then
                        MsgBox("Unable to save lift floor zone into the database", MsgBoxStyle.Exclamation, FrmTitle)

                        ' Write fail processing information to the log
                        LOG.WriteErrLog(0, "frmDevReader - SaveReader : " & _
                                        "Failed to save info to LiftFlrZone table <" & strDefNoLiftFlrZoneSQL & ">")

                        Return False
                    End If

                    ' Save default lift floor selection into the database
                    If (SQL.ExecuteSQLCommand(strDefLiftFlrSelSQL) = False) Then
                        MsgBox("Unable to save lift floor selection into the database", MsgBoxStyle.Exclamation, FrmTitle)

                        ' Write fail processing information to the log
                        LOG.WriteErrLog(0, "frmDevReader - SaveReader : " & _
                                        "Failed to save info to LiftFlrSelection table <" & strDefLiftFlrSelSQL & ">")

                        Return False
                    End If

                    ' Save default lift floor selection into the database
                    If (SQL.ExecuteSQLCommand(strDefNoLiftFlrSelSQL) = False) Then
                        MsgBox("Unable to save lift floor selection into the database", MsgBoxStyle.Exclamation, FrmTitle)

                        ' Write fail processing information to the log
                        LOG.WriteErrLog(0, "frmDevReader - SaveReader : " & _
                                        "Failed to save info to LiftFlrSelection table <" & strDefNoLiftFlrSelSQL & ">")

                        Return False
                    End If

                    If (SQL.ExecuteSQLCommand(strDefLiftFlrRelSQL) = False) Then
                        MsgBox("Unable to save default floor release value into database", MsgBoxStyle.Exclamation, FrmTitle)

                        ' Write fail processing information to the log
                        LOG.WriteErrLog(0, "frmDevReader - SaveReader : " & _
                                        "Failed to save info to LiftFlrSelection table <" & strDefLiftFlrRelSQL & ">")

                        Return False
                    End If

                End If

            Else

                ' In edit mode a lift runs the four insert-if-missing statements. Any other type
                ' runs only the two DELETE statements, which remove nothing when the reader never
                ' had lift rows.
                If (sReaderType(cboDevRdr_RdrType.SelectedItem) = "Lift") Then

                    ' Save default lift floor zone into the database
                    If (SQL.ExecuteSQLCommand(strDefLiftFlrZoneSQL) = False) Then
                        MsgBox("Unable to save lift floor zone into the database", MsgBoxStyle.Exclamation, FrmTitle)

                        ' Write fail processing information to the log
                        LOG.WriteErrLog(0, "frmDevReader - SaveReader : " & _
                                        "Failed to save info to LiftFlrZone table <" & strDefLiftFlrZoneSQL & ">")

                        Return False
                    End If

                    ' Save default lift floor zone into the database
                    If (SQL.ExecuteSQLCommand(strDefNoLiftFlrZoneSQL) = False) Then
                        MsgBox("Unable to save lift floor zone into the database", MsgBoxStyle.Exclamation, FrmTitle)

                        ' Write fail processing information to the log
                        LOG.WriteErrLog(0, "frmDevReader - SaveReader : " & _
                                        "Failed to save info to LiftFlrZone table <" & strDefNoLiftFlrZoneSQL & ">")

                        Return False
                    End If

                    ' Save default lift floor selection into the database
                    If (SQL.ExecuteSQLCommand(strDefLiftFlrSelSQL) = False) Then
                        MsgBox("Unable to save lift floor selection into the database", MsgBoxStyle.Exclamation, FrmTitle)

                        ' Write fail processing information to the log
                        LOG.WriteErrLog(0, "frmDevReader - SaveReader : " & _
                                        "Failed to save info to LiftFlrSelection table <" & strDefLiftFlrSelSQL & ">")

                        Return False
                    End If

                    ' Save default lift floor selection into the database
                    If (SQL.ExecuteSQLCommand(strDefNoLiftFlrSelSQL) = False) Then
                        MsgBox("Unable to save lift floor selection into the database", MsgBoxStyle.Exclamation, FrmTitle)

                        ' Write fail processing information to the log
                        LOG.WriteErrLog(0, "frmDevReader - SaveReader : " & _
                                        "Failed to save info to LiftFlrSelection table <" & strDefNoLiftFlrSelSQL & ">")

                        Return False
                    End If

                Else


                    ' Save default lift floor zone into the database
                    If (SQL.ExecuteSQLCommand(strDefLiftFlrZoneSQL) = False) Then
                        MsgBox("Unable to save lift floor zone into the database", MsgBoxStyle.Exclamation, FrmTitle)

                        ' Write fail processing information to the log
                        LOG.WriteErrLog(0, "frmDevReader - SaveReader : " & _
                                        "Failed to save info to LiftFlrZone table <" & strDefLiftFlrZoneSQL & ">")

                        Return False
                    End If

                    ' Save default lift floor zone into the database
                    If (SQL.ExecuteSQLCommand(strDefNoLiftFlrZoneSQL) = False) Then
                        MsgBox("Unable to save lift floor zone into the database", MsgBoxStyle.Exclamation, FrmTitle)

                        ' Write fail processing information to the log
                        LOG.WriteErrLog(0, "frmDevReader - SaveReader : " & _
                                        "Failed to save info to LiftFlrZone table <" & strDefNoLiftFlrZoneSQL & ">")

                        Return False
                    End If

                End If
            End If

            ' Access setup runs only after every table write above has succeeded.
            Select Case RdrMode

                Case "E"

                    Dim strNewCtrlType As String

                    ' The trimmed item text is compared with CurControlType. When the type is
                    ' unchanged the existing access schedule is left as it is.
                    strNewCtrlType = cboDevRdr_RdrType.SelectedItem.ToString.Trim

                    ' Add/Edit/Delete configuration
                    If (CurControlType <> strNewCtrlType) Then

                        ' Delete current access schedule
                        If (Not DeleteCurrentAcc()) Then
                            ' If deleting the old schedule fails, the function returns False even
                            ' though the Reader row is already updated.
                            Return False
                        End If

                        ' A reader that is now a lift also has its lift accessibility cleared by
                        ' tag before the default access is created again.
                        If (sReaderType(cboDevRdr_RdrType.SelectedItem) = "Lift") Then
                            ClearLiftAccessibility(txtDevRdr_RdrTag.Text.Trim)
                        End If

                        ' Create reader default access
                        If (CreDefDoorAcc(cboDevRdr_RdrType.SelectedItem) = False) Then

                            ' This runs after the old schedule is already deleted, so a failure
                            ' here leaves the reader with no access schedule.
                            MsgBox("Unable to create default door accessibility.", MsgBoxStyle.Critical, FrmTitle)

                            Return False

                        End If

                        If (sReaderType(cboDevRdr_RdrType.SelectedItem) = "Lift") Then

                            ' With the Visitor module, the FZ_VisitorLV01 floor zone is created
                            ' through SaveFlrSetting only if it is missing. SaveLiftAcc then runs
                            ' for this lift, and the result of these calls does not change the
                            ' return value.
                            If (arrModule.IndexOf("Visitor") >= 0) Then

                                If IsFZExisted("FZ_VisitorLV01") = False Then
                                    ' Save Floor setting
                                    SaveFlrSetting()
                                End If
                                SaveLiftAcc(txtDevRdr_RdrTag.Text.Trim)
                            End If

                        End If

                    End If

                ' Any mode other than "E" takes this path. It creates the default access without
                ' deleting anything first, because a new reader has no schedule yet.
                Case Else

                    ' Create reader default access
                    If (CreDefDoorAcc(cboDevRdr_RdrType.SelectedItem) = False) Then

                        MsgBox("Unable to create default door accessibility.", MsgBoxStyle.Critical, FrmTitle)

                        Return False

                    End If


                    ' New lifts get the same Visitor floor zone and lift access steps as an edit
                    ' that changes the type.
                    If (sReaderType(cboDevRdr_RdrType.SelectedItem) = "Lift") Then
                        If (arrModule.IndexOf("Visitor") >= 0) Then
                            If IsFZExisted("FZ_VisitorLV01") = False Then
                                ' Save Floor setting 
                                SaveFlrSetting()
                            End If
                            SaveLiftAcc(txtDevRdr_RdrTag.Text.Trim)
                        End If 
                    End If

            End Select

            ' True is returned only when every statement and access step above has succeeded.
            Return True

            ' Error handler
        Catch ex As Exception

            ' Exceptions such as a failed CInt conversion or a missing selection are only logged.
            ' The Function then ends without a Return and yields False.
            LOG.WriteErrLog(0, "frmDevReader - SaveReader : " & ex.Message)

        End Try

    End Function

#End Region

End Class
