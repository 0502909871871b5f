' Sends car-park card data to reader controllers as text commands passed to SndCmd, using rows
' read from the database. UploadCards is the main path: it takes the card number from
' txtCP_CardNo, finds its access tag and that tag's matching doors, sends a CCA command per
' qualifying reader, then calls SendAPB, which sends a CAE command whose mode comes from
' CP_Card.SkipAPB. ResetAPB instead sends a CAE reset to every reader selected by
' QueryCtrlType_CP, adding a user field from GenerateUserCmdData. All of these read the form's
' DBPath, CardDigit and LOG, and each opens its own clsDatabase and closes it in Finally.
Imports System.IO.Ports
Imports System.Drawing.Printing
Imports System.Data.SqlClient

Imports System.IO.MemoryStream
Imports System.IO.Stream
Imports System.Drawing

Imports Microsoft.Reporting.WinForms

Partial Public Class fCPark
    Inherits System.Windows.Forms.Form

    '============================================================================================================
    '============================================================================================================
    '====================================== Car Park Module (General Declaration) ===============================
    '============================================================================================================
    '============================================================================================================


#Region "Upload Card..."


    Private Sub ResetAPB(ByVal CardNo As String)
        ' The reader filter comes from QueryCtrlType_CP, so which readers receive the reset is
        ' decided there, not here.
        Dim strQuery As String = "SELECT UnitNo FROM Reader WHERE " & QueryCtrlType_CP 'APB
        Dim FormatStr As String
        Dim arrReaderData As ArrayList = New ArrayList()
        Dim dbConn As clsDB.clsDatabase = New clsDB.clsDatabase()

        dbConn.DBServer = DBPath
        Try
            ' ExecuteSQLQuery fills the list with one pipe-separated string per row, and the loop
            ' below splits each row on "|".
            If dbConn.ExecuteSQLQuery(strQuery, arrReaderData) = False Then
                MsgBox("Unable to load unit no.")
                LOG.WriteErrLog(0, "fCPark - ResetAPB : Failed to retrieve info from Reader table <" & strQuery & ">")
                Exit Sub
            End If

            ' With no matching readers nothing is sent, and the method still ends quietly.
            If arrReaderData.Count > 0 Then
                ' When CardDigit is "1", the decimal card number is sent as hex. For example 1234
                ' becomes 0004D2, zero-padded to six characters. Input that is not numeric throws and is
                ' logged by the Catch.
                If CardDigit = "1" Then
                    FormatStr = Convert.ToInt64(CardNo).ToString("X")
                    CardNo = FormatStr.PadLeft(6, "0")
                End If

                For ctr As Integer = 0 To arrReaderData.Count - 1
                    Dim strTemp() As String = Split(arrReaderData(ctr), "|")
                    Dim strUnitNo As String
                    ' Unit numbers go into the command as three characters, so "7" becomes "007".
                    If strTemp(0).Length < 3 Then
                        strUnitNo = strTemp(0).PadLeft(3, "0")
                    Else
                        strUnitNo = strTemp(0)
                    End If

                    ' Each reader gets a CAE command with mode "00", followed by the padded user
                    ' field.
                    Call SndCmd(QueuePrio.MedPrio & "," & strUnitNo & "CAE" & CardNo & "00" & GenerateUserCmdData())
                Next
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "fCPark - ResetAPB : " & ex.Message)
        Finally
            dbConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Builds the user field for ResetAPB by placing the user name after leading spaces.
    ''' </summary>
    Private Function GenerateUserCmdData() As String
        Dim StrCmd As String = ""
        Dim ctr As Integer, pads_Len As Integer

        ' The loop runs from 0 to pads_Len, which adds pads_Len + 1 spaces. A 5-character User
        ' gives 19, so 20 spaces are added and the field is 25 characters. When User has 25 or
        ' more characters, the loop does not run and the name is returned unpadded.
        pads_Len = 24 - User.Length

        For ctr = 0 To pads_Len
            StrCmd &= " "
        Next

        StrCmd &= User
        Return StrCmd
    End Function

    Private Sub UploadCards()
        Dim strAccTag As String
        Dim arrCardData As ArrayList = New ArrayList()
        Dim arrNoDB As ArrayList = New ArrayList()
        ' The card number is read from the text box and trimmed, and the same value is used in
        ' every query and command below.
        Dim strCardNo As String = Trim(txtCP_CardNo.Text)
        Dim dbConn As clsDB.clsDatabase = New clsDB.clsDatabase()

        dbConn.DBServer = DBPath
        Try
            ' Single quotes are doubled so that the card number stays a literal inside the SQL
            ' string.
            Dim strQuery As String = "SELECT AccTag FROM Cards WHERE CardNo = '" & Replace(strCardNo, "'", "''") & "'"

            'Retrieve AccTag from CardNo
            If dbConn.ExecuteSQLQuery(strQuery, arrCardData) Then
                ' Only the first row's AccTag is used. An unknown card sends nothing and logs
                ' nothing.
                If arrCardData.Count > 0 Then
                    Dim strAccData() As String = Split(arrCardData(0), "|")
                    strAccTag = strAccData(0).Trim

                    'Retrieve DoorTag from AccTag (retrieved from above coding)
                    'Additional DB field added - for APB Accessibility; "Reader.ControllerType" on 19.Aug.2014
                    'Will check for APB reader (ControllerType < 'A%'); Modified on 19.March.2015
                    strQuery = "SELECT DISTINCT Accessibility.DoorTag, Reader.ControllerType " & _
                                    "FROM Accessibility INNER JOIN Reader ON Accessibility.DoorTag = Reader.ReaderTag " & _
                                    "WHERE AccTag = '" & strAccTag & "' AND Reader.ControllerType < 'A%' AND (Reader.ControllerType = '03' OR Reader.ControllerType = '06' OR Reader.ControllerType = '09')"

                    ' The list is reused, so it is cleared before the second query fills it with
                    ' door rows.
                    arrCardData.Clear()
                    If dbConn.ExecuteSQLQuery(strQuery, arrCardData) Then
                        If arrCardData.Count > 0 Then
                            ' Each distinct door of the access tag that sits on a reader of
                            ' controller type 03, 06 or 09 gets its own detail query.
                            For ctr As Integer = 0 To arrCardData.Count - 1
                                Dim strDoorData() As String = Split(arrCardData(ctr), "|")
                                ' For Each Reader Timezone SetNo of the Accessibility
                                'Insert additional field from Reader (2) table
                                'Modified on 23.Jul.2014
                                strQuery = "SELECT Reader.UnitNo, Cards.PIN, Accessibility.SetNo, ReaderTimezone.TZTag, Reader.ControllerType, CP_Card.ExpiryDate " & _
                                               "FROM Cards INNER JOIN " & _
                                               "Accessibility ON Cards.AccTag = Accessibility.AccTag INNER JOIN " & _
                                               "ReaderTimezone ON Accessibility.DoorTag = ReaderTimezone.ReaderTag INNER JOIN " & _
                                               "Reader ON Reader.ReaderTag = ReaderTimezone.ReaderTag AND " & _
                                                         "Accessibility.SetNo = ReaderTimezone.SetNo AND " & _
                                                         "Accessibility.DoorTag = '" & Trim(strDoorData(0)) & "' AND " & _
                                                         "Cards.CardNo = '" & Replace(strCardNo, "'", "''") & "' AND " & _
                                                         "Accessibility.AccTag = '" & strAccTag & "' " & _
                                                 "INNER JOIN CP_Card ON Cards.CardNo = CP_Card.CardNo" 'ExpiryDate
                                ' arrNoDB is cleared for each door, so rows from an earlier door
                                ' cannot be read again.
                                arrNoDB.Clear()
                                If dbConn.ExecuteSQLQuery(strQuery, arrNoDB) = False Then
                                    LOG.WriteErrLog(0, "frmBlock - UploadCard(CardNo, AccTag) : Failed to retrieve info from database <" & strQuery & ">")
                                ElseIf arrNoDB.Count > 0 Then
                                    ' Only the first row is used. Its columns follow the SELECT
                                    ' order: 0 unit no, 3 timezone tag, 5 expiry date.
                                    Dim arrTempData() As String = Split(arrNoDB(0), "|")
                                    Dim CardNo As String = Nothing

                                    If arrTempData(0).Length < 3 Then arrTempData(0) = arrTempData(0).PadLeft(3, "0")
                                    CardNo = strCardNo

                                    ' When CardDigit is "1", the decimal card number is sent as
                                    ' six-digit hex, the same way ResetAPB does it. SendAPB still
                                    ' receives the decimal strCardNo and converts it itself.
                                    If CardDigit = "1" Then
                                        CardNo = Convert.ToInt64(strCardNo).ToString("X")
                                        CardNo = CardNo.PadLeft(6, "0")
                                    End If

                                    Dim SetNo As String = "00"
                                    Dim ExpDate As String

                                    'updated 28-01-2014
                                    ' The controller gets the day before the expiry date, as yyMMdd.
                                    ExpDate = DateTime.ParseExact(Trim(arrTempData(5)), "yyyyMMdd", Nothing).AddDays(-1).ToString("yyMMdd")
                                    ' A command is sent only when the reader's timezone tag is
                                    ' exactly "FreeAccTZ". Other timezones are skipped without a
                                    ' log entry.
                                    If arrTempData(3) = "FreeAccTZ" Then
                                        ' The CCA command is the unit number, then the card
                                        ' number, the yyMMdd expiry date and set "00". A stored
                                        ' expiry date on the first of a month is sent as the last
                                        ' day of the previous month.
                                        Call SndCmd(QueuePrio.MedPrio & "," & Trim(arrTempData(0)) & "CCA" & CardNo & ExpDate & SetNo)

                                        'Send APB
                                        SendAPB(Trim(arrTempData(0)), strCardNo, Trim(strAccData(0)))

                                    End If 'FreeAccTZ
                                End If 'ArrNoDB
                                ' DoEvents lets the form handle pending UI messages between doors
                                ' while the loop runs on the UI thread.
                                Application.DoEvents()
                            Next 'Next coding

                        End If 'Query
                    End If

                End If
            End If

        Catch ex As Exception
            ' Errors from any step, such as a date that is not yyyyMMdd or a card number that is
            ' not numeric while CardDigit is "1", end the whole upload at the first failure.
            LOG.WriteErrLog(0, "fCPark - UploadCards : " & ex.Message)
        Finally
            dbConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sends the anti-passback command for one card to one reader unit, with its mode taken from
    ''' the card's CP_Card row.
    ''' </summary>
    Private Sub SendAPB(ByVal ReaderUnitNo As String, ByVal CardNo As String, ByVal ReaderTag As String) 'APB
        Dim FormatStr As String
        Dim dbConn As clsDB.clsDatabase = New clsDB.clsDatabase()

        dbConn.DBServer = DBPath
        Try
            Dim strCmd As String
            Dim strQuery As String
            Dim arrCardData As ArrayList
            If ReaderUnitNo.Length < 3 Then ReaderUnitNo = ReaderUnitNo.PadLeft(3, "0")
            '=================================================================

            'Changed on 7th Oct. 2012
            strQuery = "SELECT SkipAPB FROM CP_Card WHERE CardNo = '" & Replace(CardNo, "'", "''") & "'"


            arrCardData = New ArrayList()

            ' A failed query shows a message box as well as logging, and no command is sent.
            If dbConn.ExecuteSQLQuery(strQuery, arrCardData) = False Then
                MsgBox("Unable to retrieve SkipAPB data from the database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(0, "frmDownload_CPCard - SendAPB : Failed to retrieve info from CP_Card table <" & strQuery & ">")
                Exit Sub
            End If

            Dim SkipAPB As String

            ' A card that has no CP_Card row gets no APB command.
            If arrCardData.Count > 0 Then
                If CardDigit = "1" Then
                    FormatStr = Convert.ToInt64(CardNo).ToString("X")

                    If FormatStr.Length < 6 Then
                        FormatStr = FormatStr.PadLeft(6, "0")
                    End If

                    CardNo = FormatStr
                End If

                Dim arrTemp() As String = Split(arrCardData(0), "|")
                SkipAPB = arrTemp(0)

                ' The SkipAPB text is compared with the number 1, so VB converts it. Mode "03" is
                ' sent for cards that skip APB and "00" for all others. A value that cannot be
                ' converted throws and is logged by the Catch.
                If SkipAPB = 1 Then
                    strCmd = QueuePrio.MedPrio & "," & ReaderUnitNo & "CAE" & CardNo & "03"
                Else
                    strCmd = QueuePrio.MedPrio & "," & ReaderUnitNo & "CAE" & CardNo & "00"
                End If
                Call SndCmd(strCmd)

            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDownload_CP_Card - SendAPB : " & ex.Message)
        Finally
            dbConn.Close()
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' Priorities are prefixed to each command string ahead of a comma. Every command in this file
    ''' uses MedPrio.
    ''' </summary>
    Public Enum QueuePrio As Integer
        LowPrio = 1
        MedPrio = 3
        HghPrio = 5
    End Enum

    Public Delegate Sub SndCmdDelegate(ByVal str As String)
    Public Delegate Sub UpdatePBDelegate(ByVal PBUsedValue As Integer, ByVal PBExistedValue As Integer)

End Class
