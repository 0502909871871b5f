' Runs the main form's database lookups and menu actions. Each lookup makes its own clsDatabase on
' the form's server, runs one SQL string, and reads the first column of the first result row,
' which arrives as "|"-joined text. Results reach callers through form fields (TempCardStaffName,
' TempCardStaffNo), return values, or the visibility of a status-strip label. Menu handlers give
' child dialogs the server, user, card digit, controller-type WHERE clauses and QueueCommand, so
' those dialogs can queue controller commands at a chosen priority. A timer logs the user out when
' the login table pairs their name with another computer, and a version check compares DB_Version
' with a constant.
Imports clsDB

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WHERE fragments that are passed to child dialogs. CtrlType_MF uses the bare column, and
    ''' CtrlType_MFR qualifies it with Reader for queries that join that table. The test is a string
    ''' comparison against 'A%'.
    ''' </summary>
    Private Const CtrlType_MF As String = " WHERE (ControllerType < 'A%') "
    Private Const CtrlType_MFR As String = " WHERE Reader.ControllerType < 'A%' "

    ''' <summary>
    ''' CheckDBVersion fails unless the first column of DB_Version equals this text exactly after
    ''' trimming.
    ''' </summary>
    Private Const DBVersion As String = "V2.0.6"

    'function to retrieve staff name according to card no 
    Private Sub TempStaffName(ByVal StaffCardNo As String)
        ' Sets TempCardStaffName from the first row of the TempCard→Cards→Personnel join. With no
        ' row the field keeps its earlier value. A query failure shows a message and then finds
        ' the result empty. Exceptions are swallowed, and the connection closes in Finally either
        ' way.
        Dim Result1 As New ArrayList
        Dim Data() As String
        Dim SQL1 As New clsDB.clsDatabase
        Dim Line1 As String

        SQL1.DBServer = SQL.DBServer
        ' Single quotes are doubled so the card number stays inside the SQL string literal.
        Line1 = "SELECT distinct Personnel.Name FROM TempCard INNER JOIN Cards ON TempCard.StaffNo = Cards.StaffNo inner join Personnel on Cards.StaffNo = Personnel.StaffNo WHERE TempCard.CardNo = '" & Replace(StaffCardNo, "'", "''") & "'"
        Try
            If (SQL1.ExecuteSQLQuery(Line1, Result1) = False) Then
                MsgBox("Unable to retrieve staff name from database", MsgBoxStyle.Exclamation, "")
            End If
            If (Result1.Count > 0) Then
                ' Only one column is selected, so Data(0) is the whole name. If DISTINCT still
                ' leaves several names, the first row wins.
                Data = Split(Result1(0), "|")
                TempCardStaffName = Data(0)
            End If
        Catch Ex As Exception
        Finally
            SQL1.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same lookup as TempStaffName, but sets TempCardStaffNo. With no matching row TempCardStaffNo keeps its
    ''' earlier value.
    ''' </summary>
    Private Sub TempStaffNo(ByVal StaffCardNo As String)
        Dim Result1 As New ArrayList
        Dim Data() As String
        Dim SQL1 As New clsDB.clsDatabase
        Dim Line1 As String

        SQL1.DBServer = SQL.DBServer
        ' The inner joins mean a temp card only resolves when its staff number also has Cards and
        ' Personnel rows.
        Line1 = "SELECT distinct TempCard.StaffNo FROM TempCard INNER JOIN Cards ON TempCard.StaffNo = Cards.StaffNo inner join Personnel on Cards.StaffNo = Personnel.StaffNo WHERE TempCard.CardNo = '" & Replace(StaffCardNo, "'", "''") & "'"
        Try
            If (SQL1.ExecuteSQLQuery(Line1, Result1) = False) Then
                MsgBox("Unable to retrieve staff name from database", MsgBoxStyle.Exclamation, "")
            End If
            If (Result1.Count > 0) Then
                Data = Split(Result1(0), "|")
                TempCardStaffNo = Data(0)
            End If
        Catch Ex As Exception
        Finally
            SQL1.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the manual-command dialog modally. QueueCommand is handed over as a delegate, so the
    ''' dialog's commands go into this form's queue, with MedPrio given as the medium priority.
    ''' </summary>
    Private Sub SendCommandManuallyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendCommandManuallyToolStripMenuItem.Click
        Dim ManualForm As New frmBlockExt.frmManual
        ManualForm.DBPath = SQL.DBServer
        ManualForm.User = User
        ManualForm.CardDigit = CardDigit
        ManualForm.QueryCtrlType_MFR = CtrlType_MFR
        ManualForm.QueryCtrlType_MF = CtrlType_MF
        ManualForm.QueuePrioMed = QueuePrio.MedPrio
        ManualForm.SendCmd = AddressOf QueueCommand
        ManualForm.ShowDialog(Me)
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        ManualForm.Dispose()
    End Sub

    Private Sub UserLoginTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserLoginTimer.Tick
        ' This local SQL shadows the form's SQL field, which is why the server is read through
        ' Me.SQL.
        Dim SQL As New clsDatabase
        Dim Line As String
        Dim Data() As String
        Dim CompNameLocal As String
        Dim CurUser As String
        Dim Result As New ArrayList

        SQL.DBServer = Me.SQL.DBServer
        CompNameLocal = My.Computer.Name
        CurUser = User

        Line = "SELECT * FROM SystemUserLogin"
        If (SQL.ExecuteSQLQuery(Line, Result) = False) Then
            MsgBox("Unable to retrieve login info from database", MsgBoxStyle.Exclamation, FrmTitle)
            LOG.WriteErrLog(0, "frmMain - userLoginTimer_Tick() : Failed to retrieve info from table SystemUserLogin < " & Line & ">")
            Exit Sub
        End If

        If (Result.Count > 0) Then
            For I = 0 To Result.Count - 1
                Data = Split(Result(I), "|")
                ' Rows are user|computer. For example, with User "admin" on PC1, the row
                ' "admin|PC2" triggers logout mode "L". Every matching row is checked, so the call
                ' can happen more than once in one tick.
                If (CurUser = Data(0)) Then
                    If (CompNameLocal <> Data(1)) Then
                        Call Logout_ShutDown("L"c)
                    End If
                End If
            Next I
        End If
    End Sub

    ''' <summary>
    ''' Returns True when Cards_Unregistered has at least one row. A failed query is logged and
    ''' reported as no cards.
    ''' </summary>
    Private Function IsUnregisteredCardExists() As Boolean
        Dim Line As String = "SELECT CardNo FROM Cards_Unregistered"
        Dim Result As New ArrayList
        Dim SQL1 As New clsDatabase
        Dim Found As Boolean = False

        SQL1.DBServer = SQL.DBServer
        If (SQL1.ExecuteSQLQuery(Line, Result) = False) Then
            LOG.WriteErrLog(0, "frmMain - IsUnregisteredCardExists() : Failed to retrieve information from table Cards_Unregistered <" & Line & ">")
            Return False
        End If

        If (Result.Count > 0) Then
            Found = True
        End If

        Return Found
    End Function

#Region "Show/Hide Unregistered Cards in MAIS 2"
    Private Sub tsslMain_UnregCards_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsslMain_UnregCards.VisibleChanged
        ' Only becoming visible shows the tooltip, at the label's location for 2000 ms. Hiding the
        ' label shows nothing.
        If tsslMain_UnregCards.Visible = True Then ttpUnregCard.Show("Unregistered cards are found", tsslMain_UnregCards.Owner, tsslMain_UnregCards.Bounds.Location, 2000)
    End Sub

    Private Sub CheckUnregCardExists()
        Try
            ' Callers may be on any thread. BeginInvoke re-posts this same method to the UI thread
            ' without waiting, and that second pass takes the Else branch, so the database query
            ' and the label update run on the UI thread.
            If Me.InvokeRequired Then
                Dim d As New DelegateCheckUnregCardExists(AddressOf CheckUnregCardExists)
                Me.BeginInvoke(d)
            Else
                If Me.IsUnregisteredCardExists Then
                    tsslMain_UnregCards.Visible = True
                Else
                    tsslMain_UnregCards.Visible = False
                End If
            End If
        Catch Ex As Exception
            LOG.WriteErrLog(0, "frmMain - CheckUnregCardExists : " & Ex.Message)
        End Try
    End Sub

    Private Sub tmrUnregCards_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrUnregCards.Tick
    End Sub
#End Region

    ''' <summary>
    ''' fUnregCards is a reused form field, so every setting is assigned again on each opening.
    ''' After the dialog closes, LoadCardsPersonnel reloads the data the dialog may have changed.
    ''' </summary>
    Private Sub tsslMain_UnregCards_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsslMain_UnregCards.Click, ProcessUnregisteredCardsToolStripMenuItem.Click
        fUnregCards.DBPath = SQL.DBServer
        fUnregCards.CardDigit = CardDigit
        fUnregCards.SendCmd = AddressOf QueueCommand
        fUnregCards.QueuePrioLow = QueuePrio.LowPrio
        fUnregCards.QueuePrioMed = QueuePrio.MedPrio
        fUnregCards.QueuePrioHigh = QueuePrio.HghPrio
        fUnregCards.QueryCtrlType_L = CtrlType_L
        fUnregCards.QueryCtrlType_MF = CtrlType_MF
        fUnregCards.QueryCtrlType_MFR = CtrlType_MFR
        fUnregCards.User = Me.User

        fUnregCards.ShowDialog(Me)
        LoadCardsPersonnel()
    End Sub

    ''' <summary>
    ''' Returns True unless the count reads "0", the query fails, or an exception occurs. An empty
    ''' result also gives True. For example, a count of "2" gives True and "0" gives False.
    ''' </summary>
    Private Function CheckCPCardExists(ByVal CardNo As String)
        Dim Line As String = "SELECT COUNT(CardNo) FROM CP_Card WHERE CardNo = '" & Replace(CardNo, "'", "''") & "'"
        Dim Result As New ArrayList
        Dim SQL1 As New clsDatabase
        Dim Data() As String

        SQL1.DBServer = SQL.DBServer
        Try
            If (SQL1.ExecuteSQLQuery(Line, Result) = False) Then
                LOG.WriteErrLog(0, "frmMain - CheckCPCardExists() : Failed to retrieve information from table CP_Cards <" & Line & ">")
                Return False
            End If

            If (Result.Count > 0) Then
                Data = Split(Result(0), "|")
                If (Trim(Data(0)) = "0") Then Return False
            End If
        Catch Ex As Exception
            LOG.WriteErrLog(0, "frmMain - CheckCPCardExists : " & Ex.Message)
            Return False
        Finally
            SQL1.Close()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Mode 0 checks Cards and Mode 1 checks CP_Card. IF EXISTS returns no result set for an
    ''' unknown card, so Result stays empty and the answer is False. True needs Blocked to read "1".
    ''' </summary>
    Private Function CheckCardIsBlocked(ByVal CardNo As String, ByVal Mode As Byte)
        Dim Line As String = Nothing
        Dim Result As New ArrayList
        Dim SQL1 As New clsDatabase
        Dim Data() As String

        SQL1.DBServer = SQL.DBServer
        Select Case Mode
            Case 0
                Line = "IF EXISTS (SELECT Blocked FROM Cards WHERE CardNo = '" & Replace(CardNo, "'", "''") & "') " & _
                       "SELECT Blocked FROM Cards WHERE CardNo = '" & Replace(CardNo, "'", "''") & "'"
            Case 1
                Line = "IF EXISTS (SELECT Blocked FROM CP_Card WHERE CardNo = '" & Replace(CardNo, "'", "''") & "') " & _
                       "SELECT Blocked FROM CP_Card WHERE CardNo = '" & Replace(CardNo, "'", "''") & "'"
        End Select
        Try
            If (SQL1.ExecuteSQLQuery(Line, Result) = False) Then
                LOG.WriteErrLog(0, "frmMain - CheckCardIsBlocked :  Failed to retrieve information from table Cards, CP_Cards <" & Line & ">")
                Return False
            End If
            If (Result.Count > 0) Then
                Data = Split(Result(0), "|")
                If ((Trim(Data(0)) = "1")) Then Return True
            End If
        Catch Ex As Exception
            LOG.WriteErrLog(0, "frmMain - CheckCardIsBlocked : " & Ex.Message)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Returns True only when the first row is DBVersion|"3". For example, "V2.0.6|3" passes but
    ''' "V2.0.5|3" does not. An empty table, a failed query or an exception gives False.
    ''' </summary>
    Private Function CheckDBVersion()
        Dim Line As String = "SELECT * FROM DB_Version"
        Dim Result As New ArrayList
        Dim SQL1 As New clsDatabase
        Dim Data() As String

        SQL1.DBServer = SQL.DBServer
        Try
            If (SQL1.ExecuteSQLQuery(Line, Result) = False) Then
                LOG.WriteErrLog(0, "frmMain - CheckDBVersion :  Failed to retrieve information from table DB_Version <" & Line & ">")
                Return False
            End If
            If (Result.Count > 0) Then
                Data = Split(Result(0), "|")
                If ((Trim(Data(0)) <> DBVersion)) Then Return False
                If ((Trim(Data(1)) <> "3")) Then Return False
            Else
                Return False
            End If
        Catch Ex As Exception
            LOG.WriteErrLog(0, "frmMain - CheckDBVersion : " & Ex.Message)
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Runs the setup program from the application folder with no window and passes its own path as
    ''' the argument. Errors such as a missing file are logged, not raised.
    ''' </summary>
    Private Sub PerformDBUpdate()
        Dim p As New Process

        Try
            With p.StartInfo
                .UseShellExecute = False
                .RedirectStandardOutput = True
                .CreateNoWindow = True
                .RedirectStandardError = True
                .FileName = Application.StartupPath & "\MAIS 2 Database Setup.exe"
                .Arguments = Application.StartupPath & "\MAIS 2 Database Setup.exe"
            End With

            p.Start()
            ' Both outputs are drained and discarded (stderr in the background), so setup never
            ' blocks on a full pipe, and the caller waits until setup exits.
            p.BeginErrorReadLine()
            p.StandardOutput.ReadToEnd()
            p.WaitForExit()
        Catch Ex As Exception
            LOG.WriteErrLog(0, "frmMain - PerformDBUpdate : " & Ex.Message)
        End Try
    End Sub

    Private Sub checkMAISVersion()

        ' Select Case never falls through, so the empty cases do nothing. Only "Demo" hides the
        ' fire evacuation, card and time attendance items, and any other value leaves them as they
        ' are.
        Select Case LicenseMode
            Case "CarPark Module"
            Case "Visitor Module"
            Case "TimeAttendance Module"
            Case "IMXCess Module"
            Case "Lift Module"
            Case "Full Module"
            Case "Demo"
                tsmiFireEvacuation.Visible = False
                tsbtnCard.Visible = False
                tsmTimeAttd.Visible = False
        End Select
        Exit Sub

    End Sub

    ''' <summary>
    ''' Delegate signatures for marshalling calls onto the UI thread. CheckUnregCardExists uses
    ''' DelegateCheckUnregCardExists this way.
    ''' </summary>
    Private Delegate Sub Logout_ShutDownDelegate(ByVal mode As Char)
    Private Delegate Sub UpdateIconDelegate(ByVal DevTag As String, ByVal DevStatus As Char)
    Private Delegate Sub DeleShowMsgForm()
    Private Delegate Sub DelegateCheckUnregCardExists()
    Private Delegate Sub LoadDeviceIconDelegate()

    ''' <summary>
    ''' Each level is 2 above the last, giving 1, 3 and 5. The dialogs receive them as their low,
    ''' medium and high queue priorities.
    ''' </summary>
    Private Enum QueuePrio
        LowPrio = 1
        MedPrio = QueuePrio.LowPrio + 2
        HghPrio = QueuePrio.MedPrio + 2
    End Enum
End Class
