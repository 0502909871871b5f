' Manages the visitor lift-access settings on the Visitor form: it lists visitor lift-access tags
' in a tree, loads a tag's lift and floor-zone pairs into a grid, and saves or deletes them in the
' LiftAccessibility and Visitor_LiftAccessibility tables. The grid's floor text comes from a chain
' of calls: GetFlrSelValue reads a zone's eight day columns, GetFlrSelection turns each one into
' range text with GetFloorsValue, and the distinct results collect in the shared FlrSelValue list.
' Callers read that list and must clear it afterwards. Methods that touch the database create a
' clsDatabase on DBPath and close it in Finally, and failures show a message box or write an error
' log entry rather than raise. Values placed in query text go through SqlText, while IsLiftAccUsed
' passes a SqlParameter instead.
Imports clsDB

Partial Public Class Visitor
    Inherits System.Windows.Forms.Form

#Region "Variables Declaration"

    ''' <summary>
    ''' Fills the first root node of tvFlrAcc_VS with visitor lift-access tags, leaving out the run
    ''' of per-floor tags whose names contain FlrAcc_Level followed by the expected two-digit
    ''' number.
    ''' </summary>
    Private Sub PopulateLiftAcc()

        Dim ITGSCliConfig As LORVARENSecureClientConfig = New LORVARENSecureClientConfig
        Dim ITGSParam As LORVARENSecureClientConfig.LORVARENCliParam
        ITGSParam = ITGSCliConfig.LoadConfigParam(Application.StartupPath)
        Dim SelCommand As String = "SELECT LiftAccTag FROM Visitor_LiftAccessibility ORDER BY LiftAccTag"
        Dim arrData As New ArrayList
        Dim strData() As String
        Dim DB As New clsDatabase
        DB.DBServer = DBPath
        Dim iFlrNo As Integer = 0

        ' Without the Visitor module iFlrNo begins at 1. With it, iFlrNo begins one past
        ' BuildingFloor. {0:00} pads to two digits, so 4 becomes "04".
        If arrModule.IndexOf("Visitor") >= 0 Then
            iFlrNo = ITGSParam.BuildingFloor
        End If
        iFlrNo = iFlrNo + 1

        Try
            Dim x As Integer
            ' Clearing before the query means a failed or empty read leaves the tree empty rather
            ' than showing stale tags; if the tree has no root node this throws and the Catch logs
            ' it.
            tvFlrAcc_VS.Nodes(0).Nodes.Clear()

            ' Exit Sub inside Try still runs the Finally block, so the connection is closed on
            ' this path and on the empty-result path below.
            If DB.ExecuteSQLQuery(SelCommand, arrData) = False Then
                MsgBox("Unable to retrieve visitor lift accessibility from the database", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(0, "Visitor - PopulateLiftAcc : Failed to retreive info from Visitor_LiftAccessibility table <" & SelCommand & ">")
                Exit Sub
            End If
            If arrData.Count > 0 Then
                For x = 0 To arrData.Count - 1
                    strData = Split(arrData(x), "|")
                    ' Only the next expected number is skipped, and each match moves the
                    ' expectation up by one. With iFlrNo 4, a FlrAcc_Level04 tag is skipped and
                    ' the target becomes 05; if 04 is absent, FlrAcc_Level05 is added like any
                    ' other tag. IndexOf matches anywhere in the tag, not only at its start.
                    If strData(0).IndexOf("FlrAcc_Level" & String.Format("{0:00}", iFlrNo)) >= 0 Then
                        iFlrNo = iFlrNo + 1
                    Else
                        tvFlrAcc_VS.Nodes(0).Nodes.Add(strData(0))
                    End If
                    ' DoEvents lets the form repaint and handle input while long result lists are
                    ' added.
                    Application.DoEvents()
                Next
                'select the first node after added it
                If tvFlrAcc_VS.Nodes(0).Nodes.Count > 0 Then
                    tvFlrAcc_VS.SelectedNode = tvFlrAcc_VS.Nodes(0).Nodes(0)
                End If
            Else
                MsgBox("There are no lift accessibility found", MsgBoxStyle.Exclamation, FrmTitle)
                Exit Sub
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "Visitor - PopulateLiftAcc : " & ex.Message)
        Finally
            DB.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Shows in dgvFlrAcc_VS one row per lift and floor-zone pair stored under the given tag, with
    ''' the floor text for that zone in the third column.
    ''' </summary>
    Private Sub LoadLiftAccInfo(ByVal LiftAccTag As String)
        ' The QueryCtrlType_MFR text is placed straight into the Reader join condition, ahead of
        ' the AND terms that tie each lift's zone set number and lift tag to LiftFlrZone, so it
        ' must read as valid SQL in that spot.
        Dim SQLQuery As String = "SELECT LiftAccessibility.LiftTag, LiftFlrZone.FlrZoneTag FROM LiftAccessibility " & _
                                 "CROSS JOIN LiftFlrZone INNER JOIN Reader ON LiftAccessibility.LiftTag = Reader.ReaderTag " & QueryCtrlType_MFR & " " & _
                                 "AND LiftAccessibility.LiftZoneSetNo = LiftFlrZone.LiftZoneSetNo " & _
                                 "AND LiftAccessibility.LiftTag = LiftFlrZone.LiftTag AND LiftAccessibility.LiftAccTag = '" & SqlText(LiftAccTag) & "' ORDER BY LiftAccessibility.LiftTag"
        Dim arrData As New ArrayList
        Dim DB As New clsDatabase
        DB.DBServer = DBPath
        Dim dsData As New DataSet
        Dim ExeQuery As Boolean
        Dim x As Integer
        Dim SplitData() As String
        Dim FloorsValue As String

        Try
            ' Rows are cleared first, so on a query failure the grid stays empty rather than
            ' mixing old and new rows.
            dgvFlrAcc_VS.Rows.Clear()
            ExeQuery = DB.ExecuteSQLQuery(SQLQuery, arrData)

            If ExeQuery = False Then
                MsgBox("Unable to load accessibility's door unit.")
                LOG.WriteErrLog(0, "Visitor - LoadLiftAccInfo : Failed to retreive info from LiftAccessibility table <" & SQLQuery & ">")
                Exit Sub
            End If

            If arrData.Count > 0 Then
                For x = 0 To arrData.Count - 1
                    ' Field 0 is the lift tag and field 1 the floor-zone tag, in the order of the
                    ' SELECT list.
                    SplitData = Split(arrData(x), "|")
                    FloorsValue = Nothing
                    ' GetFlrSelValue returns nothing; it appends into FlrSelValue, which this loop
                    ' then reads.
                    GetFlrSelValue(SplitData(1).Trim())

                    Dim y As Integer
                    For y = 0 To FlrSelValue.Count - 1
                        ' A VB string compared to Nothing also matches an empty string, so the
                        ' first value is taken as is and later values are joined with ";": {"1-3",
                        ' "5"} gives "1-3;5".
                        If FloorsValue = Nothing Then
                            FloorsValue = FlrSelValue(y)
                        Else
                            FloorsValue = FloorsValue & ";" & FlrSelValue(y)
                        End If
                    Next

                    dgvFlrAcc_VS.Rows.Add(New Object() {SplitData(0), SplitData(1), FloorsValue})
                    ' Without this clear, the next row's floor text would include every value
                    ' gathered for earlier rows, since GetFlrSelValue only adds to the list.
                    FlrSelValue.Clear()
                    Application.DoEvents()
                Next
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "Visitor - LoadLiftAccInfo : " & ex.Message)
        Finally
            DB.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Reads the first FlrZone row for the zone tag and passes its eight day and holiday
    ''' floor-selection tags, Mon through Hol, to GetFlrSelection. FlrSelValue should be empty on
    ''' entry, because results are merged into whatever it already holds.
    ''' </summary>
    Private Sub GetFlrSelValue(ByVal WhichFlrZone As String)
        Dim SQLQuery As String = "SELECT MonFlrZone, TueFlrZone, WedFlrZone, ThuFlrZone, FriFlrZone, SatFlrZone, SunFlrZone, HolFlrZone " & _
                                 "FROM FlrZone WHERE FlrZoneTag = '" & SqlText(WhichFlrZone) & "'"
        Dim arrData As New ArrayList
        Dim DB As New clsDatabase
        DB.DBServer = DBPath
        Dim strArrData() As String

        Try
            If DB.ExecuteSQLQuery(SQLQuery, arrData) = False Then
                MsgBox("Unable to retrieve floor selection information from database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "Visitor - GetFlrSelValue : Failed to retreive info from FlrZone table <" & SQLQuery & ">")
                Exit Sub
            End If
            ' With no matching zone row the list is left unchanged, and callers then produce an
            ' empty floor column.
            If arrData.Count <= 0 Then
                MsgBox("No floor selection is found for this lift device", MsgBoxStyle.Exclamation, FrmTitle)
                Exit Sub
            End If

            strArrData = Split(arrData(0), "|")

            ' Fields 0 to 7 follow the SELECT order; a row with fewer fields throws here, and the
            ' values gathered before that point stay in FlrSelValue.
            For x As Integer = 0 To 7
                GetFlrSelection(strArrData(x))
            Next
        Catch ex As Exception
            LOG.WriteErrLog(0, "Visitor - GetFlrSelValue : " & ex.Message)
        Finally
            DB.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Turns one floor-selection tag into range text and adds it to FlrSelValue unless that exact
    ''' text is already present, so days sharing the same floors yield one entry.
    ''' </summary>
    Private Sub GetFlrSelection(ByVal FloorSelection As String)
        Dim SQLQuery As String = "SELECT Flr01, Flr02 FROM FlrSelection WHERE FlrSelTag = '" & SqlText(FloorSelection) & "'"
        Dim arrData As New ArrayList
        Dim DB As New clsDatabase
        DB.DBServer = DBPath
        Dim strArrData() As String
        Dim FloorsValue As String = Nothing

        Try
            If DB.ExecuteSQLQuery(SQLQuery, arrData) = False Then
                MsgBox("Unable to retrieve floor selection value from database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "Visitor - GetFlrSelection : Failed to retreive info from FlrSelection table <" & SQLQuery & ">")
                Exit Sub
            End If
            ' This is reached once per day column, so a zone whose tags are missing from
            ' FlrSelection can raise up to eight message boxes in one call.
            If arrData.Count <= 0 Then
                MsgBox("No floor selection is found", MsgBoxStyle.Exclamation, FrmTitle)
                Exit Sub
            End If

            strArrData = Split(arrData(0), "|")
            ' Flr01 and Flr02 are joined into one flag string, so floor numbers in Flr02 continue
            ' after the length of Flr01: "1100" and "1" give "11001", which reads as floors 1, 2
            ' and 5.
            FloorsValue = GetFloorsValue(strArrData(0) & strArrData(1))
            ' Both the lookup and the stored value are trimmed, so entries that differ only in
            ' surrounding spaces count as duplicates.
            If FlrSelValue.IndexOf(FloorsValue.Trim()) < 0 Then
                FlrSelValue.Add(FloorsValue.Trim())
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "Visitor - GetFlrSelection : " & ex.Message)
        Finally
            DB.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Turns a flag string into floor text: a "1" at index x means floor x+1, any other character
    ''' means off, and consecutive floors collapse into a range.
    ''' </summary>
    Private Function GetFloorsValue(ByVal FlrSel As String) As String
        Dim DisplayText As String = ""
        Dim arrList As New ArrayList
        Dim x As Integer = 0
        Dim Limiter As String = ""

        Try

            For x = 0 To FlrSel.Length - 1
                If FlrSel(x) = "1" Then arrList.Add(x + 1)
            Next

            ' Assigning the integer 0 to the string gives "0", which is the result when no floor
            ' is set.
            If arrList.Count = 0 Then DisplayText = 0

            ' Trace for floors 1,2,3,5,7,8: "1"; 2 and 3 set Limiter; at 5 the gap appends "-3"
            ' then ", 5"; 7 appends ", 7"; 8 is the last and adjacent, so "-8" closes it, giving
            ' "1-3, 5, 7-8".
            For x = 0 To arrList.Count - 1
                If x = 0 Then
                    DisplayText = arrList(x).ToString
                Else
                    ' Positions are added in ascending order, so the difference is always 1 or
                    ' more and no other case is needed.
                    Select Case CInt(arrList(x)) - CInt(arrList(x - 1))
                        Case 1

                            ' Limiter holds the current end of a run; the run is written only when
                            ' a gap appears or the list ends.
                            Limiter = arrList(x)
                            If x = arrList.Count - 1 Then
                                DisplayText &= "-" & Limiter
                            End If

                        Case Is > 1

                            ' A gap right after a single floor leaves Limiter empty, so no range
                            ' is written and the floor stands alone.
                            If Limiter <> "" Then
                                DisplayText &= "-" & Limiter
                                Limiter = ""
                            End If
                            DisplayText &= ", " & arrList(x)

                    End Select
                End If
                Application.DoEvents()
            Next

            GetFloorsValue = DisplayText

        Catch ex As Exception
            ' On an error the partly built text is returned rather than an empty string.
            LOG.WriteErrLog(0, "frmFlrSelection - GetFloorsValue : " & ex.Message)
            GetFloorsValue = DisplayText
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Fills lstboxFZ_VS with the floor-zone tags of one lift, skipping the run of FZ_VisitorLV
    ''' zones in the same forward-only way PopulateLiftAcc skips its per-floor tags.
    ''' </summary>
    Private Sub LoadLiftzone(ByVal WhichTag As String)
        Dim ITGSCliConfig As LORVARENSecureClientConfig = New LORVARENSecureClientConfig
        Dim ITGSParam As LORVARENSecureClientConfig.LORVARENCliParam
        ITGSParam = ITGSCliConfig.LoadConfigParam(Application.StartupPath)
        Dim SelCommand As String = "SELECT FlrZoneTag FROM LiftFlrZone WHERE LiftTag = '" & SqlText(WhichTag) & "'"
        Dim arrData As New ArrayList
        Dim strData() As String
        Dim DB As New clsDatabase
        DB.DBServer = DBPath
        Dim iFlrNo As Integer = 0

        ' The start number is worked out the same way as in PopulateLiftAcc.
        If arrModule.IndexOf("Visitor") >= 0 Then
            iFlrNo = ITGSParam.BuildingFloor
        End If
        iFlrNo = iFlrNo + 1

        Try
            Dim x As Integer
            lstboxFZ_VS.Items.Clear()

            If DB.ExecuteSQLQuery(SelCommand, arrData) = False Then
                MsgBox("Unable to load the liftzone from database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "Visitor - LoadLiftzone : Failed to retreive info from LiftFlrZone table <" & SelCommand & ">")
                Exit Sub
            End If
            If arrData.Count <= 0 Then
                MsgBox("There are not liftzone found in the database for this lift device", MsgBoxStyle.Exclamation, FrmTitle)
                Exit Sub
            End If

            For x = 0 To arrData.Count - 1
                strData = Split(arrData(x), "|")
                ' This query has no ORDER BY, so how many visitor zones are skipped depends on the
                ' rows arriving in ascending number order.
                If strData(0).IndexOf("FZ_VisitorLV" & String.Format("{0:00}", iFlrNo)) >= 0 Then
                    iFlrNo = iFlrNo + 1
                Else
                    lstboxFZ_VS.Items.Add(strData(0))
                End If
                Application.DoEvents()
            Next

            ' If every zone was skipped the list is empty, and setting index 0 throws; the Catch
            ' logs it.
            lstboxFZ_VS.SelectedIndex = 0
        Catch ex As Exception
            LOG.WriteErrLog(0, "Visitor - LoadLiftzone : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

#Region "Add and Remove buttons"

    ''' <summary>
    ''' Moves the selected lift and zone into the access grid together with the zone's floor text,
    ''' then removes the lift from lstboxLiftTag_VS so it cannot be added twice.
    ''' </summary>
    Private Sub DoubleClk()

        Try
            If lstboxLiftTag_VS.SelectedItem Is Nothing Then
                MsgBox("No lift device is selected. Please select a device before continuing", MsgBoxStyle.Exclamation, FrmTitle)
                lstboxLiftTag_VS.Focus()
                Exit Sub
            End If

            If lstboxFZ_VS.SelectedItem Is Nothing Then
                MsgBox("No lift zone is selected. Please select a lift zone before continuing", MsgBoxStyle.Exclamation, FrmTitle)
                lstboxFZ_VS.Focus()
                Exit Sub
            End If

            ' FlrSelValue is filled here and cleared after the row is added, keeping it empty for
            ' the next call.
            GetFlrSelValue(lstboxFZ_VS.SelectedItem.ToString)

            Dim FloorsValue As String = Nothing
            For x As Integer = 0 To FlrSelValue.Count - 1
                If FloorsValue = Nothing Then
                    FloorsValue = FlrSelValue(x)
                Else
                    FloorsValue = FloorsValue & ";" & FlrSelValue(x)
                End If
                Application.DoEvents()
            Next

            dgvFlrAcc_VS.Rows.Add(New Object() {lstboxLiftTag_VS.SelectedItem.ToString, lstboxFZ_VS.SelectedItem.ToString, FloorsValue})
            ' The item is removed by its text, and the first remaining lift is then selected so
            ' repeated adds can follow without picking a lift each time.
            lstboxLiftTag_VS.Items.Remove(lstboxLiftTag_VS.SelectedItem.ToString)
            FlrSelValue.Clear()

            If lstboxLiftTag_VS.Items.Count <> 0 Then
                lstboxLiftTag_VS.SelectedIndex = 0
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "Visitor - DoubleClk: " & ex.Message)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Reports whether a tag already exists in Visitor_LiftAccessibility or LiftAccessibility.
    ''' Every failure path returns True, so a caller testing for a free tag treats an unreadable
    ''' database as the tag being taken.
    ''' </summary>
    Private Function IsLiftAccTagUsed(ByVal LiftAccTag As String) As Boolean
        Dim sqlCmd As String = "SELECT LiftAccTag FROM Visitor_LiftAccessibility WHERE LiftAccTag = '" & SqlText(LiftAccTag) & "'"
        Dim Data As New ArrayList
        Dim DB As New clsDatabase
        DB.DBServer = DBPath
        Dim ExeQuery As Boolean

        Try
            ExeQuery = DB.ExecuteSQLQuery(sqlCmd, Data)

            If ExeQuery = False Then
                MsgBox("Unable to retrieve visitor lift accessibility information from the database", MsgBoxStyle.Exclamation, FrmTitle)
                Return True
            End If

            If Data.Count > 0 Then
                Return True
            End If

            ' The same Data list is passed to the second query, so it is reached only after the
            ' first found no rows.
            sqlCmd = "SELECT LiftAccTag FROM LiftAccessibility WHERE LiftAccTag = '" & SqlText(LiftAccTag) & "'"
            ExeQuery = DB.ExecuteSQLQuery(sqlCmd, Data)

            If ExeQuery = False Then
                MsgBox("Unable to retrieve lift accessibility information from the database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "Visitor - IsLiftAccTagUsed : Failed to retrieve info from LiftAccessibility table <" & sqlCmd & ">")
                Return True
            End If

            If Data.Count > 0 Then
                Return True
            End If

            Return False
        Catch ex As Exception
            LOG.WriteErrLog(0, "Visitor - IsLiftAccTagUsed : " & ex.Message)
            Return True
        Finally
            DB.Close()
        End Try
    End Function

    ''' <summary>
    ''' Removes all rows for a tag from both tables; the second delete runs even if the first fails,
    ''' and failures are reported to the user but not returned.
    ''' </summary>
    Private Sub ClearLiftAccessibility(ByVal WhichLiftAccessibility As String)
        Dim DB As New clsDatabase
        DB.DBServer = DBPath

        Try
            Dim sqlCmd As String = "DELETE FROM LiftAccessibility WHERE LiftAccTag = '" & SqlText(WhichLiftAccessibility) & "'"
            Dim ExeCommand As Boolean = DB.ExecuteSQLCommand(sqlCmd)

            If ExeCommand = False Then
                MsgBox("Unable to remove all the previous lift accessibility <" & WhichLiftAccessibility & "> from the database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "Visitor - ClearLiftAccessibility : Failed to delete info from LiftAccessibility table <" & sqlCmd & ">")
            End If

            sqlCmd = "DELETE FROM Visitor_LiftAccessibility WHERE LiftAccTag = '" & SqlText(WhichLiftAccessibility) & "'"
            ExeCommand = DB.ExecuteSQLCommand(sqlCmd)

            If ExeCommand = False Then
                MsgBox("Unable to remove all the previous lift accessibility <" & WhichLiftAccessibility & "> from the database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "Visitor - ClearLiftAccessibility : Failed to delete info from Visitor_LiftAccessibility table <" & sqlCmd & ">")
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "Visitor - ClearLiftAccessibility : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns the LiftZoneSetNo of the first LiftFlrZone row matching the lift and zone, or an
    ''' empty string when the query fails, finds nothing or throws.
    ''' </summary>
    Private Function RetrieveLiftZoneSetNo(ByVal WhichLift As String, ByVal WhichLiftZone As String) As String
        Dim LiftZSetNo As String = ""
        Dim SQLQuery As String = "SELECT LiftZoneSetNo FROM LiftFlrZone WHERE LiftTag = '" & SqlText(WhichLift) & "' AND FlrZoneTag = '" & SqlText(WhichLiftZone) & "'"
        Dim DataList As New ArrayList
        Dim DB As New clsDatabase
        Dim strData() As String
        DB.DBServer = DBPath

        Try
            If DB.ExecuteSQLQuery(SQLQuery, DataList) = False Then
                MsgBox("Unable to retrieve lift zone set no from database", MsgBoxStyle.Exclamation, FrmTitle)
                Return LiftZSetNo
            End If

            If DataList.Count > 0 Then
                strData = Split(DataList(0), "|")
                LiftZSetNo = strData(0)
            Else
                MsgBox("The lift zone set no could not be found", MsgBoxStyle.Exclamation, FrmTitle)
            End If

            RetrieveLiftZoneSetNo = LiftZSetNo
        Catch ex As Exception
            LOG.WriteErrLog(0, "Visitor - RetrieveLiftZoneSetNo : " & ex.Message)
            Return LiftZSetNo
        Finally
            DB.Close()
        End Try

    End Function

    ''' <summary>
    ''' Writes the grid under the tag in txtFlrAccTag_VS. In edit mode the tag's old rows are
    ''' deleted first, so the saved set is exactly the grid's rows.
    ''' </summary>
    Private Sub SaveVSLiftAccessibility()
        Dim Idx As Integer = 0
        Dim LiftAccTag As String = txtFlrAccTag_VS.Text.Trim()
        Dim DoorReader As String = ""
        Dim FlrZone As String = ""
        Dim LZSetNo As String = ""
        Dim ErrorCount As Integer = 0
        Dim DB As New clsDatabase
        DB.DBServer = DBPath

        Try
            ' Clearing happens before any insert; if the grid is empty in edit mode, the tag ends
            ' up with no rows in either table.
            If CMode = "E" Then
                ClearLiftAccessibility(LiftAccTag)
            End If

            For Idx = 0 To dgvFlrAcc_VS.RowCount - 1
                DoorReader = dgvFlrAcc_VS.Rows(Idx).Cells(0).Value.ToString()
                FlrZone = dgvFlrAcc_VS.Rows(Idx).Cells(1).Value.ToString()
                ' A lookup failure gives an empty set number, which is still inserted as ''.
                LZSetNo = RetrieveLiftZoneSetNo(DoorReader, FlrZone)
                ' VALUES without a column list relies on the LiftAccessibility column order: tag,
                ' lift, zone set number, description.
                Dim sqlCmd As String = "INSERT INTO LiftAccessibility VALUES ('" & SqlText(LiftAccTag) & "', '" & SqlText(DoorReader) & "', '" & SqlText(LZSetNo) & "', '" & SqlText(txtFlrAccDesc_VS.Text.Trim()) & "')"
                If DB.ExecuteSQLCommand(sqlCmd) = False Then
                    ErrorCount += 1
                End If
                ' The IF guard makes this insert run only for the first grid row; later rows find
                ' the tag already present.
                sqlCmd = "IF (SELECT COUNT(*) FROM Visitor_LiftAccessibility WHERE LiftAccTag = '" & SqlText(txtFlrAccTag_VS.Text.Trim()) & "') = 0 " & _
                         "BEGIN " & _
                            "INSERT INTO Visitor_LiftAccessibility VALUES ('" & SqlText(LiftAccTag) & "') " & _
                         "END"
                If DB.ExecuteSQLCommand(sqlCmd) = False Then
                    ErrorCount += 1
                End If
            Next

            ' ErrorCount counts failed statements, not rows, so one row can add two; the audit
            ' entry is written only when nothing failed.
            If ErrorCount > 0 Then
                MsgBox("There were " & ErrorCount.ToString() & " visitor lift accessibility configuration that is unable to be saved into the database", MsgBoxStyle.Exclamation, FrmTitle)
            Else
                If CMode = "N" Then
                    AuditTrail("User adds new Lift Accessibility <" & txtFlrAccTag_VS.Text.Trim() & ">", "Visitor lift accessibility added")
                ElseIf CMode = "E" Then
                    AuditTrail("User edits Lift Accessibility <" & txtFlrAccTag_VS.Text.Trim() & ">", "Visitor lift accessibility editted")
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "Visitor - SaveVSLiftAccessibility : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

    ' Column: the Cards column holding the access tag (LiftAccTag, or AccTag for a door access).
    Private Function IsLiftAccUsed(ByVal WhichLiftAcc As String, Optional ByVal Column As String = "LiftAccTag") As Boolean
        ' Only the tag value is a parameter; Column is placed into the SQL text as given, so it
        ' must be an actual column name of Cards.
        Dim sqlCmd As String = "SELECT " & Column & " FROM Cards WHERE " & Column & " = @AccTag"
        Dim Data As New ArrayList
        Dim DB As New clsDatabase
        DB.DBServer = DBPath

        Try
            ' Any failure returns True, so a caller treats the access tag as assigned to a card.
            If DB.ExecuteSQLQuery(sqlCmd, Data, New System.Data.SqlClient.SqlParameter("@AccTag", WhichLiftAcc)) = False Then
                MsgBox("Unable to retrieve the status of the lift accessibility", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "Visitor - IsLiftAccUsed : Failed to retrieve info from Cards table <" & sqlCmd & ">")
                Return True
            End If
            If Data.Count > 0 Then
                Return True
            End If

            Return False
        Catch ex As Exception
            LOG.WriteErrLog(0, "Visitor - IsLiftAccUsed : " & ex.Message)
            Return True
        Finally
            DB.Close()
        End Try
    End Function

    ''' <summary>
    ''' Deletes the tag from LiftAccessibility and Visitor_LiftAccessibility in that order,
    ''' attempting the second delete even if the first fails.
    ''' </summary>
    Private Sub DeleteLiftAcc(ByVal WhichLiftAcc As String)
        Dim sqlCmd As String = "DELETE FROM LiftAccessibility WHERE LiftAccTag = '" & SqlText(WhichLiftAcc) & "'"
        Dim DB As New clsDatabase
        DB.DBServer = DBPath

        Try
            If DB.ExecuteSQLCommand(sqlCmd) = False Then
                MsgBox("Unable to remove the selected lift accessibility from the database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "Visitor - DeleteLiftAcc : Failed to delete info from LiftAccessibility table <" & sqlCmd & ">")
            End If

            sqlCmd = "DELETE FROM Visitor_LiftAccessibility WHERE LiftAccTag = '" & SqlText(WhichLiftAcc) & "'"
            If DB.ExecuteSQLCommand(sqlCmd) = False Then
                MsgBox("Unable to remove the selected visitor lift accessibility from the database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "Visitor - DeleteLiftAcc : Failed to delete info from Visitor_LiftAccessibility table <" & sqlCmd & ">")
            Else
                ' The audit entry depends only on the Visitor_LiftAccessibility delete succeeding.
                AuditTrail("User deletes visitor time accessibility <" & WhichLiftAcc.Trim() & ">", "Visitor time accessibility deleted")
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "Visitor - DeleteLiftAcc : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Doubles each single quote so a value stays inside its quoted SQL literal: it's becomes
    ''' it''s.
    ''' </summary>
    Private Function SqlText(ByVal Value As String) As String
        SqlText = Replace(Value, "'", "''")
    End Function

End Class
