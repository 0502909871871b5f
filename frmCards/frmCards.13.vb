' Registers and unregisters a card against the card in the encoder and keeps its rows in
' IMX_CardSerial and IMX_FlrSelection in step with the form. ProcessIMXCard reads the card through
' GetCardSerialNo, checks the result against the number typed on the form, and then inserts or
' deletes rows through the helpers below. GetCardSerialNo turns the encoder's decimal reading into
' an eight-digit hex serial and derives a card number from it, either directly or through the
' Wiegand 26 and 20-bit conversions. Each database helper opens its own clsDatabase on DBPath and
' closes it in Finally, so no connection is shared between calls. chkCards_IMX holds the requested
' registration state and CurrentIMXCheck the last committed one, and most refusal paths put the
' checkbox back.
Imports System.Globalization
Imports ITGSW01CliConfig
Partial Public Class frmCards
    Inherits System.Windows.Forms.Form

#Region "Variables"

#End Region

#Region "Floor Selection Tag"
    Private Sub btnCards_FlrSelTag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCards_FlrSelTag.Click
        'Open frmSelect_CardInfo for Floor Selection
        Try
            ' In fCurrentCardMode "E", a number still found in IMX_Cards is refused with a message
            ' before the dialog opens.
            If fCurrentCardMode = "E" Then
                If IsIMXCardsINCardDB(Trim(txtCards_CardNo.Text)) Then
                    MsgBox("The current floor selection of IMXcess Card <" & Trim(txtCards_CardNo.Text) & "> cannot be modified as the IMXcecss card currently being used.", MsgBoxStyle.Critical, FrmTitle)
                    Exit Sub
                End If
            End If

            ' ShowDialog does not dispose the form when it closes, which is why Dispose is called
            ' afterwards; any exception here is only logged.
            Dim frmSelCard As New frmSelect_CardInfo

            frmSelCard.mode = "S_FlrSelTag"
            frmSelCard.DBPath = DBPath
            frmSelCard.arrModule = arrModule
            frmSelCard.ShowDialog(Me)
            frmSelCard.Dispose()

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLogging.LogType.ERR, "frmCards - btnCards_FlrSelTag_Click(): " & ex.Message)
        End Try
    End Sub
#End Region

#Region "IMXcess Card Serial No."

    ''' <summary>
    ''' Treats chkCards_IMX.Checked as the state being asked for. Both registering and unregistering
    ''' require the card in the encoder to produce the same number as txtCards_CardNo, so the typed
    ''' number cannot be bound to a different physical card.
    ''' </summary>
    Private Sub ProcessIMXCard()
        Try
            ' A blank number stops here and moves focus to btnCards_GetCardNo; the checkbox is not
            ' reset on this path.
            If txtCards_CardNo.Text = "" Then
                MsgBox("The IMXcess card number cannot be blank . Please retrieve the card number via encoder.", MsgBoxStyle.Critical, FrmTitle)
                btnCards_GetCardNo.Focus()
                Exit Sub
            End If

            ' In "E" mode, unticking is refused while the number is still found in IMX_Cards or
            ' IMX_BlockCards, and the tick is restored.
            If fCurrentCardMode = "E" Then
                If chkCards_IMX.Checked = False Then        'unregistered IMXcess card
                    If IsIMXCardsINCardDB(txtCards_CardNo.Text) Or IsIMXCardsINBlkDB(txtCards_CardNo.Text) Then
                        MsgBox("The current IMXcess Card <" & Trim(txtCards_CardNo.Text) & "> cannot change back to normal card as it is currently being used.", MsgBoxStyle.Critical, FrmTitle)
                        chkCards_IMX.Checked = True
                        Exit Sub
                    End If
                End If
            End If


            'Retrieve card no. from the encoder
            Dim CardInfo As String
            ' GetCardSerialNo returns Nothing on any encoder or conversion error, and in VB
            ' comparing Nothing with "" is True. Those failures therefore land in the branch
            ' below, which resets the checkbox to CurrentIMXCheck, the state saved after the last
            ' successful register or unregister.
            CardInfo = GetCardSerialNo()                        'Get Card Serial No from Encoder

            If CardInfo = "" Then
                If CurrentIMXCheck Then
                    chkCards_IMX.Checked = True
                Else
                    chkCards_IMX.Checked = False
                End If

                Exit Sub
            End If

            ' The string has the form "cardno|hexserial", for example "811342|00BC614E". Index 0
            ' is compared with the form's number, and index 1 is the serial stored in
            ' IMX_CardSerial.
            Dim CardNo() As String = Split(CardInfo, "|")
            Dim CardSerialNo, SerialNo As String
            CardSerialNo = Trim(CardNo(0))                                      'Wiegand 26 card No.
            SerialNo = Trim(CardNo(1))                                          'Card Serial No

            If chkCards_IMX.Checked = True Then                 'Register IMXcess
                If MsgBox("Register the IMXcess card? Yes/No. ", MsgBoxStyle.YesNo + MsgBoxStyle.Information, FrmTitle) = MsgBoxResult.Yes Then
                    ' The comparison is exact after trimming the form text, so the derived number
                    ' must carry the same zero padding as the typed one; "811342" does not match
                    ' "0811342".
                    If Not CardSerialNo = txtCards_CardNo.Text.Trim Then        'To check whether an inserted card the same 
                        MsgBox("The selected user's card number <" & Trim(txtCards_CardNo.Text) & "> is different from the card inserted into the card encoder <" & CardSerialNo & ">. Please remove the current card and insert the card with the card holder's card", MsgBoxStyle.Critical, FrmTitle)
                        chkCards_IMX.Checked = False
                        Exit Sub
                    End If

                    ' The serial row is written first, then a floor selection tag of "NoFloors".
                    ' InsertIMXCardSerial reports its own result and returns nothing, so the tag
                    ' insert runs either way.
                    InsertIMXCardSerial(CardSerialNo, SerialNo)
                    InsertIMXFlrSelTag(CardSerialNo, "NoFloors")

                Else
                    chkCards_IMX.Checked = False
                End If
            Else                                                'Unregister IMXcess
                If chkCards_IMX.Checked = False Then
                    If MsgBox("Unregister the IMXcess card? Yes/No. ", MsgBoxStyle.YesNo + MsgBoxStyle.Information, FrmTitle) = MsgBoxResult.Yes Then
                        If Not CardSerialNo = txtCards_CardNo.Text.Trim Then        'To check whether an inserted card the same 
                            MsgBox("The selected user's card number <" & Trim(txtCards_CardNo.Text) & "> is different from the card inserted into the card encoder <" & CardSerialNo & ">. Please remove the current card and insert the card with the card holder's card", MsgBoxStyle.Critical, FrmTitle)
                            chkCards_IMX.Checked = True
                            Exit Sub
                        End If

                        ' And, unlike AndAlso, evaluates all three calls, so each removal is
                        ' attempted even after an earlier one fails. Success is reported only when
                        ' all three return True; otherwise the checkbox stays unticked and
                        ' CurrentIMXCheck keeps its old value.
                        If RemoveCardSerial(CardSerialNo) And RemoveFlrSelTag(CardSerialNo) And SetIMXmgmtToZero(CardSerialNo) Then
                            MsgBox("Unregistered IMXcess card successfully.", MsgBoxStyle.OkOnly, FrmTitle)
                            CurrentIMXCheck = chkCards_IMX.Checked
                        Else
                            MsgBox("Failed to unregistered the IMXcess card.", MsgBoxStyle.OkOnly, FrmTitle)
                        End If
                    Else
                        chkCards_IMX.Checked = True
                    End If
                End If
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLogging.LogType.ERR, "frmCards  - ProcessIMXCard : " & ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' In "E" mode the card's old IMX_CardSerial row is deleted first, so registering again
    ''' replaces the row instead of adding one. The INSERT relies on column order: card number, then
    ''' serial. On success CurrentIMXCheck takes the checkbox value, which ProcessIMXCard later uses
    ''' to restore the tick when an encoder read fails.
    ''' </summary>
    Private Sub InsertIMXCardSerial(ByVal CardNo As String, ByVal SerialNo As String)
        Dim sSQL As String = Nothing
        Dim db As clsDB.clsDatabase = New clsDB.clsDatabase
        db.DBServer = DBPath

        Try
            If fCurrentCardMode = "E" Then
                RemoveCardSerial(CardNo)
            End If

            sSQL = "INSERT INTO IMX_CardSerial VALUES ('" & Replace(Trim(CardNo), "'", "''") & "', '" & Replace(Trim(SerialNo), "'", "''") & "')"
            If Not db.ExecuteSQLCommand(sSQL) Then
                MsgBox("Unable to insert IMXcess cards into the database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ErrorLogging.LogType.ERR, "frmCards - InsertIMXCardSerial : Failed to insert info to IMX_CardSerial table <" & sSQL & ">")
            Else
                MsgBox("Registered IMXcess card successfully.", MsgBoxStyle.OkOnly, FrmTitle)
                CurrentIMXCheck = chkCards_IMX.Checked
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLogging.LogType.ERR, "frmCards  - InsertIMXCardSerial : " & ex.Message)

        Finally
            db.Close()
        End Try
    End Sub

    Private Sub InsertIMXFlrSelTag(ByVal CardNo As String, ByVal FlrSelTag As String)
        Dim sSQL As String = Nothing
        Dim db As clsDB.clsDatabase = New clsDB.clsDatabase
        db.DBServer = DBPath

        Try
            If fCurrentCardMode = "E" Then                      'Edit Mode
                RemoveFlrSelTag(CardNo)
            End If

            ' The COUNT guard skips the insert when a row for the card already exists. That can
            ' happen outside "E" mode, where no delete runs first, and then the existing tag is
            ' kept and FlrSelTag is not written.
            sSQL = "IF (SELECT COUNT(*) FROM IMX_FlrSelection WHERE CardNo = '" & Replace(CardNo, "'", "''") & "') = 0 " & _
                        "BEGIN INSERT INTO IMX_FlrSelection VALUES ('" & Replace(CardNo, "'", "''") & "', '" & Replace(FlrSelTag, "'", "''") & "') END"
            If Not db.ExecuteSQLCommand(sSQL) Then
                MsgBox("Unable to insert the floor selection tag into the database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ErrorLogging.LogType.ERR, "frmCards - InsertIMXFlrSelTag : Failed to insert info to IMX_FlrSelection table <" & sSQL & ">")
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLogging.LogType.ERR, "frmCards  -  InsertIMXFlrSelTag : " & ex.Message)

        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when the query succeeds and finds at least one row. A failed query, no
    ''' rows or an exception all return False, the function's default value.
    ''' </summary>
    Private Function IsIMXCardsINCardDB(ByVal CardNo As String) As Boolean
        Dim sSQL As String = Nothing
        Dim db As clsDB.clsDatabase = New clsDB.clsDatabase
        db.DBServer = DBPath
        Dim iRet As Integer
        Dim CardArray As New ArrayList

        Try
            sSQL = "SELECT CardNo FROM IMX_Cards WHERE CardNo = '" & Replace(Trim(CardNo), "'", "''") & "'"
            If Not db.ExecuteSQLQuery(sSQL, CardArray) Then
                MsgBox("Unable to retrieve card info from the database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ErrorLogging.LogType.ERR, "frmCards - IsIMXCardsINCardDB : Failed to retrieve info from IMX_Cards table <" & sSQL & ">")
                Return False

            Else
                iRet = CardArray.Count
                If iRet > 0 Then
                    Return True
                End If
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLogging.LogType.ERR, "frmCards - IsIMXCardsINCardDB : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Function

    ''' <summary>
    ''' Same pattern as IsIMXCardsINCardDB, but against IMX_BlockCards; the number is matched as
    ''' passed, with quotes doubled but without trimming.
    ''' </summary>
    Private Function IsIMXCardsINBlkDB(ByVal CardNo As String) As Boolean
        Dim sSQL As String = Nothing
        Dim db As clsDB.clsDatabase = New clsDB.clsDatabase
        db.DBServer = DBPath
        Dim iRet As Integer
        Dim CardArray As New ArrayList

        Try
            sSQL = "SELECT CardNo FROM IMX_BlockCards WHERE CardNo = '" & Replace(CardNo, "'", "''") & "'"
            If Not db.ExecuteSQLQuery(sSQL, CardArray) Then
                MsgBox("Unable to retrieve block card info from the database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ErrorLogging.LogType.ERR, "frmCards - IsIMXCardsINBlkDB : Failed to retrieve info from IMX_BlockCards table <" & sSQL & ">")
                Return False

            Else
                iRet = CardArray.Count
                If iRet > 0 Then
                    Return True
                End If
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLogging.LogType.ERR, "frmCards - IsIMXCardsINBlkDB : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Function

    ''' <summary>
    ''' Has three outcomes. A number still in IMX_Cards is refused with a message. One found only in
    ''' IMX_BlockCards needs a Yes to go ahead. A number in neither table may be deleted without
    ''' asking.
    ''' </summary>
    Private Function CheckDelIMXCard(ByVal CardNo As String) As Boolean
        If IsIMXCardsINCardDB(CardNo) Then
            MsgBox("The current IMXcess Card <" & CardNo.Trim & "> cannot be deleted as it is currently being used.", MsgBoxStyle.Exclamation, FrmTitle)
            Return False
        Else
            If IsIMXCardsINBlkDB(CardNo) Then
                If MsgBox("The current IMXcess Block Card <" & CardNo.Trim & "> will be deleted permenantly. Continue to process?", MsgBoxStyle.YesNo, FrmTitle) = MsgBoxResult.Yes Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return True
            End If
        End If
    End Function

    ''' <summary>
    ''' Deletes only from IMX_BlockCards, the case CheckDelIMXCard lets through after confirmation.
    ''' An audit row is written only when the delete succeeds.
    ''' </summary>
    Private Sub RemoveIMXCards(ByVal CardNo As String)
        Dim sSQL As String = Nothing
        Dim db As clsDB.clsDatabase = New clsDB.clsDatabase
        db.DBServer = DBPath

        Try
            sSQL = "DELETE FROM IMX_BlockCards WHERE CardNo = '" & Replace(Trim(CardNo), "'", "''") & "'"
            If Not db.ExecuteSQLCommand(sSQL) Then
                MsgBox("Unable to delete the IMXcess card <" & CardNo & "> from the database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ErrorLogging.LogType.ERR, "frmCards - RemoveIMXCards : Failed to delete info to IMX_BlockCards table <" & sSQL & ">")
            Else
                Call AuditTrail("IMXCess Card <" & CardNo & "> deleted", "Cards", "Remove IMXCess Card")
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLogging.LogType.ERR, "frmCards  - DelIMXCards : " & ex.Message)

        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' True whenever ExecuteSQLCommand reports success, whether or not a row existed. False on a
    ''' reported failure, or through the function's default value on an exception.
    ''' </summary>
    Private Function RemoveFlrSelTag(ByVal CardNo As String) As Boolean
        Dim sSQL As String = Nothing
        Dim db As clsDB.clsDatabase = New clsDB.clsDatabase
        db.DBServer = DBPath

        Try
            sSQL = "DELETE FROM IMX_FlrSelection WHERE CardNo = '" & Replace(Trim(CardNo), "'", "''") & "'"
            If Not db.ExecuteSQLCommand(sSQL) Then
                MsgBox("Unable to remove the IMXcess floor selection from the database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ErrorLogging.LogType.ERR, "frmCards - RemoveFlrSelTag : Failed to delete info from IMX_FlrSelection table <" & sSQL & ">")
                Return False
            End If

            Return True
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLogging.LogType.ERR, "frmCards - RemoveFlrSelTag: " & ex.Message)
        Finally
            db.Close()
        End Try
    End Function

    ''' <summary>
    ''' Follows RemoveFlrSelTag's True/False rules for IMX_CardSerial. InsertIMXCardSerial calls it
    ''' before inserting again in "E" mode.
    ''' </summary>
    Private Function RemoveCardSerial(ByVal CardNo As String) As Boolean
        Dim sSQL As String = Nothing
        Dim db As clsDB.clsDatabase = New clsDB.clsDatabase
        db.DBServer = DBPath

        Try
            sSQL = "DELETE FROM IMX_CardSerial WHERE CardNo = '" & Replace(Trim(CardNo), "'", "''") & "'"
            If Not db.ExecuteSQLCommand(sSQL) Then
                MsgBox("Unable to remove the IMXcess card serial no from the database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ErrorLogging.LogType.ERR, "frmCards - RemoveCardSerial : Failed to delete info from IMX_CardSerial table <" & sSQL & ">")
                Return False
            End If

            Return True
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLogging.LogType.ERR, "frmCards - RemoveCardSerial : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Function

    Private Sub AuditTrail(ByVal Data As String, ByVal Form As String, ByVal Action As String)
        Dim sSQL As String
        Dim ComputerName As String = My.Computer.Name
        Dim db As clsDB.clsDatabase

        ' A positional INSERT in this order: date as yyyyMMdd, time as HHmmss, user, data, machine
        ' name, form, action. Date and time come from two separate DateTime.Now reads.
        sSQL = "INSERT INTO AuditTrail VALUES ('" & DateTime.Now.ToString("yyyyMMdd") & "', '" & DateTime.Now.ToString("HHmmss") & "', '" & Replace(User, "'", "''") & "', '" & Replace(Data, "'", "''") & "','" & ComputerName & "','" & Form & "','" & Action & "')"
        db = New clsDB.clsDatabase
        db.DBServer = DBPath

        Try
            If Not db.ExecuteSQLCommand(sSQL) Then
                MsgBox("Unable to insert data into Audit Trail", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ErrorLogging.LogType.ERR, "frmMain - AuditTrail : Failed to insert info to AuditTrail table <" & sSQL & ">")
                Exit Sub
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLogging.LogType.ERR, "frmMain - AuditTrail : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    Private Function GetCardSerialNo() As String
        Dim iRet As Integer = 0
        Dim CardNumber As String = ""
        Dim WiegandCardNo, CardNo, CardRECNo As String
        ' The function value is set to Nothing up front, so both the early return on a nonzero
        ' encoder code and the Catch path return Nothing.
        GetCardSerialNo = Nothing
        WiegandCardNo = Nothing
        CardNo = Nothing

        Try

            ' EncoderType minus one is passed as the encoder index, so 1 selects 0. A value of 0
            ' would give -1, which CByte rejects with an overflow exception that is caught below.
            iRet = RetrieveCardNo(CardNumber, CByte(CInt(EncoderType) - 1))
            '--> Initialize encoder and retrieve card No, if card found then card placed in changed to Valid status

            If iRet <> 0 Then                                            '--> Unable tp initialize encoder
                ' ErrorVal turns the code into text; the caller then receives Nothing.
                MsgBox(ErrorVal(iRet), MsgBoxStyle.Exclamation, FrmTitle)
                Return GetCardSerialNo
            End If

            ' CLng reads the encoder string as a decimal number, and Hex gives uppercase hex,
            ' padded to the serial's eight digits. For example, 12345678 becomes 00BC614E.
            ' Non-numeric text throws here and is caught below.
            CardNumber = CardNumber.PadLeft(8, "0"c)
            CardNumber = Hex(CLng(CardNumber)).PadLeft(8, "0"c)

            ' CardDigit "1" selects the ten-digit form, so 00BC614E gives 0012345678. Any other
            ' value goes through the Wiegand 26 split and then the 20-bit conversion, which gives
            ' 811342 for the same serial.
            If CardDigit = "1" Then
                CardNo = ConvertMifareTo10Digit(CardNumber)
            Else
                WiegandCardNo = ConvertMifareToWiegand26(CardNumber)            'Convert card Serialno to wiegand card no
                CardNo = ConvertWiegand26To20Bit(WiegandCardNo)                 'Convert wiegand card no to 20 Bit card no
            End If
            GetCardSerialNo = CardNo & "|" & CardNumber

        Catch ex As Exception
            ' Exceptions are shown but not logged, and the function value stays Nothing.
            MsgBox(ex.Message)
        End Try
    End Function

#End Region

#Region "MIFARE Encoder Commands"
    'Initialize encoder before first use

    Private Function InitEncoder(ByVal WhichEncoder As Byte) As Integer
        Dim RetVal As Integer
        InitEncoder = 0

        ' Return hands back mIAcc's code unchanged, so the earlier assignment of 0 to the function
        ' name has no effect; the other wrappers follow the same shape.
        RetVal = mIAcc.InitDevice(WhichEncoder)
        Return RetVal

    End Function

    'Retrieve card no from card
    Private Function RetrieveCardNo(ByRef CardNumber As String, ByVal WhichEncoder As Byte) As Integer
        Dim RetVal As Integer
        RetrieveCardNo = 0

        ' CardNumber is ByRef, so the number read by mIAcc reaches GetCardSerialNo through it. The
        ' returned code is the one ErrorVal describes.
        RetVal = mIAcc.RetrieveCardNo(CardNumber, WhichEncoder)
        Return RetVal
    End Function

    'Check whether card is in encoder
    Private Function IsCardInEncoder(ByRef CardNumber As String, ByVal WhichEncoder As Byte) As Integer
        Dim RetVal As Integer
        IsCardInEncoder = 0

        ' Also fills CardNumber by reference and returns mIAcc's code unchanged.
        RetVal = mIAcc.CheckCardInEncoder(CardNumber, WhichEncoder)
        Return RetVal
    End Function

    'Sound Buzzer
    Private Delegate Function DelSoundBuzzer(ByVal NumberOfBuzzer As Integer, ByVal WhichEncoder As Byte) As Integer
    ''' <summary>
    ''' Off the UI thread it re-queues itself with BeginInvoke and returns 0 at once, because the
    ''' buzzer's result arrives later on the UI thread and is dropped. Exceptions are swallowed and
    ''' also give 0.
    ''' </summary>
    Private Function SoundBuzzer(ByVal NumberOfBuzzer As Integer, ByVal WhichEncoder As Byte) As Integer
        Dim vRet As Integer = 0

        Try
            If Me.InvokeRequired Then
                Dim d As New DelSoundBuzzer(AddressOf SoundBuzzer)
                Me.BeginInvoke(d, New Object() {NumberOfBuzzer, WhichEncoder})
            Else
                vRet = mIAcc.SoundBuzzer(NumberOfBuzzer, WhichEncoder)
            End If
        Catch ex As Exception
        End Try
        Return vRet
    End Function

    Private Sub CloseEncoder(ByVal WhichEncoder As Byte)
        ' Passes the index straight to mIAcc.CloseDevice; nothing is returned or checked.
        mIAcc.CloseDevice(WhichEncoder)
    End Sub
#End Region

#Region "Error Encoder Code Value Description"

    ''' <summary>
    ''' Maps codes returned by the mIAcc calls to message text. Codes not listed, such as 6 or 9,
    ''' fall to the generic unknown message.
    ''' </summary>
    Private Function ErrorVal(ByVal ErrVal As Integer) As String
        ErrorVal = ""
        Select Case ErrVal
            Case 0
                ErrorVal = "Successful"
            Case 1
                ErrorVal = "Error: Card not found. Please insert a card into the card encoder"
            Case 2
                ErrorVal = "Error: Checksum"
            Case 3
                ErrorVal = "Error: Value overflow"
            Case 4
                ErrorVal = "Error: Authentication"
            Case 5
                ErrorVal = "Error: Wrong Parity"
            Case 8
                ErrorVal = "Error: Wrong Serial Code"
            Case 10
                ErrorVal = "Error: Card Not Authenticated"
            Case 11
                ErrorVal = "Error: Receive Bit Error"
            Case 12
                ErrorVal = "Error: Receive Byte Error"
            Case 14
                ErrorVal = "Error: Transfer"
            Case 15
                ErrorVal = "Error: Write"
            Case 16
                ErrorVal = "Error: Increment"
            Case 17
                ErrorVal = "Error: Decrement"
            Case 18
                ErrorVal = "Error: Read"
            Case 19
                ErrorVal = "Error: Unknown"
            Case 20
                ErrorVal = "Invalid Card Type"
            Case 21
                ErrorVal = "Invalid Value"
            Case 30
                ErrorVal = "Error: Read Data"
            Case 255
                ErrorVal = "Communication Error"
            Case Else
                ErrorVal = "Error : Unknown"
        End Select
    End Function

#End Region

    ''' <summary>
    ''' Expects the eight-digit hex serial from GetCardSerialNo, and its first two characters are
    ''' ignored. Non-hex or missing characters make Long.Parse throw; the Catch then shows and logs
    ''' the error and returns "", which ConvertWiegand26To20Bit in turn fails to parse.
    ''' </summary>
    Private Function ConvertMifareToWiegand26(ByVal CardNo As String) As String
        Dim Wiegand26 As String = "" 'Will hold the results
        Try
            ' The fields are cut by position from the eight-digit hex. For 00BC614E,
            ' Mid(3,2)="BC" gives 188 and Mid(5,4)="614E" gives 024910, so the result is
            ' "188|024910".
            Wiegand26 = String.Format("{0:000}", Long.Parse(Mid(CardNo, 3, 2), NumberStyles.HexNumber)) & _
            "|" & String.Format("{0:000000}", Long.Parse(Mid(CardNo, 5, 4), NumberStyles.HexNumber))
        Catch ex As Exception
            Dim lg As New clsLogs.clsLogs
            MsgBox("Convert Serial No <" & CardNo & "> to wiegand 26-bit card no. failed. Error : " & ex.Message, MsgBoxStyle.Exclamation, FrmTitle)
            lg.WriteErrLog(clsLogs.clsLogs.LogType.ERR, "mIMXcess - ConvertMifareToWiegand26() : " & ex.Message)
            Wiegand26 = ""
        End Try

        Return Wiegand26
    End Function

    ''' <summary>
    ''' Uses the six hex digits after the first two, so the value ranges from 0 to 16777215 and
    ''' always fits the ten-digit format.
    ''' </summary>
    Private Function ConvertMifareTo10Digit(ByVal CardNo As String) As String
        Dim The10DigitCardNo As String = ""
        Try
            ' For 00BC614E, Mid(3,6)="BC614E" is 12345678, formatted as 0012345678.
            The10DigitCardNo = String.Format("{0:0000000000}", Long.Parse(Mid(CardNo, 3, 6), NumberStyles.HexNumber))
        Catch ex As Exception
            Dim lg As New clsLogs.clsLogs
            MsgBox("Convert Serial No <" & CardNo & "> to wiegand 26-bit card no. failed. Error : " & ex.Message, MsgBoxStyle.Exclamation, FrmTitle)
            lg.WriteErrLog(clsLogs.clsLogs.LogType.ERR, "mIMXcess - ConvertMifareToWiegand26() : " & ex.Message)
            The10DigitCardNo = ""
        End Try

        Return The10DigitCardNo
    End Function

    ''' <summary>
    ''' For "188|024910", 188 becomes "bc" and 24910 becomes "614e". Only the last facility digit
    ''' "c" is kept, giving "c614e", which is 811342 in decimal and is returned as is because it has
    ''' six digits.
    ''' </summary>
    Private Function ConvertWiegand26To20Bit(ByVal Wiegand26Cardno As String) As String
        Dim s20Bitcardno As String = ""

        Try
            Dim wiegand26CardSplit() As String = Wiegand26Cardno.Split("|"c)            'Split wiegand card No
            Dim card16bit As String = Convert.ToString(CLng(wiegand26CardSplit(0).Trim), 16) 'Convert wiegand 26 facility code to 16bit
            Dim card32bit As String = Convert.ToString(CLng(wiegand26CardSplit(1).Trim), 16) 'Convert wiegand 26 card code to 32bit

            ' The card part is padded to four hex digits so the kept facility digit always sits in
            ' the fifth position; card code 255 becomes "00ff".
            If Not (card32bit.Length = 10) Then                                         'Padd 0 if less than 8 bit
                card32bit = card32bit.PadLeft(4, "0"c)
            End If

            Dim allcard48bit = ""                                                       'Combine 16 bit + 32 bit to 48 bit
            ' A one-digit facility code, 0 to 15, is used whole, so 10 with card code 255 gives
            ' "a00ff". Longer codes keep only their last hex digit, so facilities 188 and 12 both
            ' map to "c".
            If (card16bit.Length > 1) Then                                              'If 8 bit total only 1+6 (3 byte+3 byte)
                allcard48bit = card16bit.Substring(card16bit.Length - 1) & card32bit
            Else
                allcard48bit = card16bit & card32bit                                    'Default last two digits 0
            End If
            ' Five hex digits reach at most 1048575. A seven-digit result drops its first
            ' character, so 1048575 becomes 048575, and shorter results are zero-padded to six
            ' digits.
            Dim scard20bit As String = CStr(Convert.ToInt32(allcard48bit, 16))          'Convert 48 bit to 20 bit
            If scard20bit.Length > 6 Then                                               'If more than 6 digit, take last 6 digit
                scard20bit = scard20bit.Substring(1)
            Else
                scard20bit = scard20bit.PadLeft(6, "0"c)
            End If

            s20Bitcardno = scard20bit
            '--- End Convert Wiegand 26-Bit to 20 bit ----

        Catch ex As Exception
            ' On failure the message is shown and "" is returned, so GetCardSerialNo yields a
            ' string that starts with "|".
            MsgBox(ex.Message)
        End Try

        Return s20Bitcardno
    End Function

    ''' <summary>
    ''' Gives frmDownloadCard the database path, user, digit setting, queue priorities and query
    ''' control types, and passes Upload_Rmove_Card as its SendCmd callback so that commands run
    ''' through this form. After the modal dialog closes, the grid and both card counts are reloaded
    ''' by passing Nothing.
    ''' </summary>
    Private Sub tsbtnCard_Up_Rem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnCard_Up_Rem.Click
        Try
            Dim frmDLCard As New frmDownloadCard.frmDownloadCard
            frmDLCard.DBPath = DBPath
            frmDLCard.User = User
            frmDLCard.CardDigit = CardDigit
            frmDLCard.QueuePrioHigh = QueuePrio.HghPrio
            frmDLCard.QueuePrioMed = QueuePrio.MedPrio
            frmDLCard.QueuePrioLow = QueuePrio.LowPrio
            frmDLCard.QueryCtrlType_CP = QueryCtrlType_CP
            frmDLCard.QueryCtrlType_MF = QueryCtrlType_MF
            frmDLCard.SendCmd = New frmDownloadCard.frmDownloadCard.SendCmdDelegate(AddressOf Upload_Rmove_Card)
            frmDLCard.ShowDialog(Me)
            frmDLCard.Dispose()
            PopulateCardGrid(Nothing)
            CountUploadedCard(Nothing)
            TotalCards(Nothing)
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLogging.LogType.ERR, "frmCards - tsbtnCardS_Upload_Remove_Click : " & ex.Message)
        End Try
    End Sub
End Class
