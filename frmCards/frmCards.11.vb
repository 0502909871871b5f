' Manages car park card records, card number entry and a set of maintenance dialogs for the cards
' form. Each database routine makes its own clsDatabase on DBPath, reads rows into an ArrayList as
' pipe-separated strings, uses the first field, and closes the connection in Finally. Controller
' commands are built as priority, comma, a three-digit unit number, a command code and the card
' number, and are all passed to SendCmd. When CardDigit is "1", card numbers are typed as ten
' decimal digits and sent as at least six hex digits; otherwise they are six decimal digits. Child
' dialogs get DBPath, the label captions and a SendCmd delegate pointing back to this form before
' they are shown modally.
Imports System.Data.OleDb
Imports ClsCardBasic
Imports ClsCardMifare
Imports clsDB
Imports IMXArrayDataSet
Imports clsIMXcess
Imports ITGHAEvents
Imports System.Net.Sockets
Imports ITGSW01CliConfig
Imports clsEncryption
Imports cLORVARENTimeZone

Partial Public Class frmCards
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Removes the CP_Card row for the card number in txtCards_CardNo. With mode "S" it first sends
    ''' a delete command to each reader unit matched by both controller-type filters. Any other mode
    ''' skips the commands but still deletes the row. The apostrophe doubling keeps the typed number
    ''' inside the SQL quotes.
    ''' </summary>
    Private Sub DeleteCPCard(ByVal mode As Char)
        Dim f_Str As String = "SELECT CardNo FROM CP_Card WHERE CardNo = '" & Replace(txtCards_CardNo.Text, "'", "''") & "'"
        Dim strCmd As String = Nothing

        Dim f_Db As New clsDB.clsDatabase
        f_Db.DBServer = DBPath
        Dim f_Ary As New ArrayList

        Try
            If f_Db.ExecuteSQLQuery(f_Str, f_Ary) = False Then
                MsgBox("Unable to count the car park card.", MsgBoxStyle.Critical, FrmTitle)
                Exit Sub
            End If

            ' No matching CP_Card row means there is nothing to delete and no command is sent, so
            ' the method returns quietly.
            If f_Ary.Count <= 0 Then Exit Sub

            If mode = "S" Then
                Dim fUnitList As ArrayList
                Dim sStr As String
                Dim iCount As Integer

                f_Str = "SELECT UnitNo FROM Reader " & QueryCtrlType_MF & " AND " & QueryCtrlType_CP

                fUnitList = New ArrayList

                ' If the unit list cannot be read, the method exits before the DELETE, so the row
                ' stays in place.
                If f_Db.ExecuteSQLQuery(f_Str, fUnitList) = False Then
                    MsgBox("Unable load unit number from database", MsgBoxStyle.Exclamation, FrmTitle)
                    LOG.WriteErrLog(0, "frmCards - DeleteCPCard : Failed to retrieve info from CP_Card table <" & f_Str & ">")
                    Exit Sub
                End If
                If fUnitList.Count > 0 Then
                    For iCount = 0 To fUnitList.Count - 1

                        Dim f_UnitInfo() As String = Split(fUnitList(iCount), "|")
                        sStr = Trim(txtCards_CardNo.Text)
                        Dim sCardNo As String = sStr

                        Dim unit As String
                        ' Units are sent as three characters; for example unit "7" becomes "007",
                        ' and "1234" is sent unchanged.
                        If f_UnitInfo(0).Length < 3 Then
                            unit = f_UnitInfo(0).PadLeft(3, "0")
                        Else
                            unit = f_UnitInfo(0)
                        End If

                        ' Hex form for the ten-digit scheme: "0000012345" parses to 12345, which
                        ' is hex "3039" and padded to "003039". The result is the same on every
                        ' pass of the loop.
                        If CardDigit = "1" Then
                            sCardNo = Convert.ToInt64(sStr).ToString("X")
                            If sCardNo.Length < 6 Then sCardNo = sCardNo.PadLeft(6, "0")
                        End If

                        ' For example, unit "007" and card "003039" give the command text
                        ' QueuePrioMed & ",007CCD003039".
                        strCmd = QueuePrioMed & "," & unit & "CCD" & sCardNo
                        SendCmd(strCmd)
                    Next
                End If
            End If

            ' Reached for every mode once the card row is known to exist, so the database row is
            ' removed even when no controller commands were sent.
            f_Str = "DELETE FROM CP_Card WHERE CardNo = '" & Replace(txtCards_CardNo.Text, "'", "''") & "'"
            If f_Db.ExecuteSQLCommand(f_Str) = False Then
                MsgBox("Unable to delete car park card", MsgBoxStyle.OkOnly, FrmTitle)
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmCards - DeleteCPCard : " & ex.Message)
        Finally
            f_Db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the CPCards list from every CardNo in CP_Card.
    ''' </summary>
    Private Sub LoadCPCards()
        Dim f_Str As String = "SELECT CardNo FROM CP_Card"
        Dim f_Ary As New ArrayList
        Dim iCount, R As Integer
        Dim f_Db As New clsDB.clsDatabase
        f_Db.DBServer = DBPath

        Try
            If f_Db.ExecuteSQLQuery(f_Str, f_Ary) = False Then
                MsgBox("Unable to load car park cards", MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(0, "frmCards - LoadCPCards : Failed to retrieve info from CP_Card table <" & f_Str & ">")
                Exit Sub
            End If
            ' The list is cleared only after the query succeeds, so a failed read keeps the cards
            ' that were loaded before.
            CPCards.Clear()

            If f_Ary.Count > 0 Then
                For iCount = 0 To f_Ary.Count - 1
                    Dim f_CardInfo() As String = Split(f_Ary(iCount), "|")
                    CPCards.Add(f_CardInfo(0))
                Next
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmCards - LoadCPCards : " & ex.Message)
        Finally
            f_Db.Close()
        End Try

        Return
    End Sub

    ''' <summary>
    ''' Normalises the card number when the box loses focus and fills in a default PIN taken from
    ''' the card number when the PIN is blank or "0000". A value that CInt cannot convert raises an
    ''' exception, which is logged, and the text is left as typed.
    ''' </summary>
    Private Sub txtCards_CardNo_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCards_CardNo.Leave
        Try
            If CardDigit = "1" Then
                If txtCards_CardNo.Text <> "" Then
                    ' Zero-pads to ten digits; 12345 becomes "0000012345". The PIN default then
                    ' takes characters 7 to 10, giving "2345".
                    txtCards_CardNo.Text = String.Format("{0:0000000000}", CInt(txtCards_CardNo.Text))
                    ' 16777215 is the largest 24-bit value. The box has already been reformatted
                    ' when the warning shows, and the PIN is not filled in for an out-of-range
                    ' number.
                    If CDbl(txtCards_CardNo.Text) > 16777215 Then
                        MsgBox("Please enter 24-bit card number.")
                        Exit Sub
                    End If

                    If (txtCards_PIN.Text = "0000") Or (txtCards_PIN.Text = "") Then
                        txtCards_PIN.Text = Mid(txtCards_CardNo.Text, 7, 4)
                    End If
                End If
            Else
                If txtCards_CardNo.Text <> "" Then
                    ' Six-digit scheme: 123 becomes "000123", and characters 3 to 6 give the PIN
                    ' "0123".
                    txtCards_CardNo.Text = String.Format("{0:000000}", CInt(txtCards_CardNo.Text))
                    If (txtCards_PIN.Text = "0000") Or (txtCards_PIN.Text = "") Then
                        txtCards_PIN.Text = Mid(txtCards_CardNo.Text, 3, 4)
                    End If
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmCards - txtCards_CardNo_Leave(): " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the staff, post, department and photo fields for the chosen staff member. First it
    ''' reads the staff member's PhotoTag, then it runs a joined query for position and department
    ''' text. The fields are changed only when that second query returns a row.
    ''' </summary>
    Public Sub SelStaffNo(ByVal StaffNo As String, ByVal StaffName As String)
        Dim f_Str As String
        Dim PhotoJoin As String
        Dim PhotoColumn As String
        Dim F_PhotoTagStr As String = "SELECT PhotoTag FROM Personnel WHERE StaffNo = '" & StaffNo.Trim.Replace("'", "''") & "'"
        Dim f_PhotoTag As String = ""
        Dim f_PhotoTagAry As New ArrayList
        Dim f_Db As New clsDB.clsDatabase
        f_Db.DBServer = DBPath

        Try
            ' A failed photo lookup leaves f_PhotoTagAry empty. The block below is then skipped and
            ' none of the staff fields change.
            If f_Db.ExecuteSQLQuery(F_PhotoTagStr, f_PhotoTagAry) = False Then
                MsgBox("Unable to load photo information.", MsgBoxStyle.OkOnly, FrmTitle)
            End If

            If f_PhotoTagAry.Count > 0 Then
                Dim photoTag() As String = Split(f_PhotoTagAry(0), "|")

                ' The photo is joined only when the stored tag equals "Photo_" followed by the
                ' staff number. With the join in place, a staff member who has no matching Photo
                ' row returns no rows, and the fields are left as they were.
                If photoTag(0) = "Photo_" & StaffNo Then
                    f_PhotoTag = photoTag(0)
                    PhotoColumn = ", Photo.PhotoTag"
                    PhotoJoin = "INNER JOIN Photo ON Personnel.PhotoTag = Photo.PhotoTag"
                Else
                    PhotoColumn = ""
                    PhotoJoin = ""
                End If

                ' The space after DeptTag and the space before WHERE keep the clauses apart
                ' whether PhotoJoin is empty or holds the join.
                f_Str = "SELECT Position.PostDesc, Department.DeptDesc" & PhotoColumn & _
                        " FROM Personnel INNER JOIN Position ON Personnel.PostTag = Position.PostTag" & _
                        " INNER JOIN Department ON Personnel.DeptTag = Department.DeptTag " & _
                              PhotoJoin & _
                        " WHERE Personnel.StaffNo = '" & Replace(StaffNo, "'", "''") & "'"

                Dim f_Ary As New ArrayList

                If f_Db.ExecuteSQLQuery(f_Str, f_Ary) = False Then
                    MsgBox("Unable to load information.", MsgBoxStyle.Exclamation)
                    LOG.WriteErrLog(0, "frmCards - SelStaffNo : Failed to retrieve info from Personnel table <" & f_Str & ">")
                    Exit Sub
                End If
                If f_Ary.Count > 0 Then
                    Dim f_Info() As String = Split(f_Ary(0), "|")
                    txtCards_Post.Text = f_Info(0)
                    txtCards_Dept.Text = f_Info(1)
                    ' If the tag did not match, f_PhotoTag is still empty, so LoadPhotoCard gets
                    ' an empty string.
                    LoadPhotoCard(Trim(f_PhotoTag))
                    txtCards_StfNo.Text = StaffNo
                    txtCards_Name.Text = StaffName
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmCards - SelStaffNo : " & ex.Message)
        Finally
            f_Db.Close()
        End Try
    End Sub

    Public Sub SelDoorAcc(ByVal DoorAccTag As String)
        txtCards_DoorAcc.Text = DoorAccTag
    End Sub

    Private Sub Upload_Rmove_Card(ByVal sCmd As String)
        SendCmd(sCmd)
    End Sub

    ''' <summary>
    ''' Sends an anti-passback reset for one card to every unit in the Reader table; DeleteCPCard
    ''' filters the readers, but this query does not. CardNo is ByVal, so the hex conversion here
    ''' does not change the caller's value.
    ''' </summary>
    Private Sub ResetAPB(ByVal CardNo As String)
        Dim f_Str As String = "SELECT UnitNo FROM Reader"
        Dim f_Ary As New ArrayList
        Dim sStr As String
        Dim f_Db As New clsDB.clsDatabase
        f_Db.DBServer = DBPath

        Try
            If f_Db.ExecuteSQLQuery(f_Str, f_Ary) = False Then
                MsgBox("Unable to load unit no.", MsgBoxStyle.OkOnly)
                LOG.WriteErrLog(0, "frmCards - ResetAPB : Failed to retrieve info from Reader table <" & f_Str & ">")
                Exit Sub
            End If

            ' Converted once before the loop because every unit gets the same card text; for
            ' example, 255 becomes "FF" and is padded to "0000FF".
            If CardDigit = "1" Then
                CardNo = Convert.ToInt64(CardNo).ToString("X")
                If CardNo.Length < 6 Then CardNo = CardNo.PadLeft(6, "0")
            End If

            If f_Ary.Count > 0 Then
                For i As Integer = 0 To f_Ary.Count - 1
                    Dim f_UnitInfo() As String = Split(f_Ary(i), "|")
                    Dim unit As String
                    If f_UnitInfo(0).Length < 3 Then
                        unit = f_UnitInfo(0).PadLeft(3, "0")
                    Else
                        unit = f_UnitInfo(0)
                    End If

                    ' The command is the card followed by "00" and the output of
                    ' GenerateUserCmdData, which is called once for each unit.
                    sStr = QueuePrio.MedPrio & "," & unit & "CAE" & CardNo & "00" & GenerateUserCmdData()
                    SendCmd(sStr)
                Next
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmCards - ResetAPB : " & ex.Message)
        Finally
            f_Db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Lets digits through and blocks other printable characters. Control characters such as
    ''' backspace still pass, so editing keys keep working.
    ''' </summary>
    Private Sub txtCards_CardNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCards_CardNo.KeyPress
        Try
            If IsNumeric(e.KeyChar) Then
                e.Handled = False
            Else
                If Not Char.IsControl(e.KeyChar) Then
                    e.Handled = True
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmCards - txtCards_CardNo_KeyPress : " & ex.Message)
        End Try
    End Sub

    Private Sub txtCards_CardNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCards_StfNo.TextChanged, txtCards_CardNo.TextChanged, cboCards_CardType.TextChanged, txtCards_LiftAcc.TextChanged, txtCards_DoorAcc.TextChanged
    End Sub

    Private Sub SendTempCmd(ByVal Str As String)
        SendCmd(Str)
    End Sub

    '------------------------------------------------
    Private Sub AuditTrail(ByVal WhichCategory As Integer, ByVal WhichMode As Integer, ByVal Data As String)
        Dim h_Str, fEvents, aMode As String
        Dim dtStr As String = Date.Now.ToString("yyyyMMdd")
        Dim tmStr As String = Date.Now.ToString("HHmm")
        Dim f_Str As String = "INSERT INTO AuditTrail VALUES ('" & dtStr & "', '" & tmStr & "', '" & User & "', '"
        Dim f_Db As New clsDB.clsDatabase
        f_Db.DBServer = DBPath

        h_Str = ""
        aMode = ""
        fEvents = ""

        Try
            ' A category or mode outside these ranges leaves the strings that were not set empty,
            ' and they are still passed on.
            Select Case WhichCategory
                Case 0 'Cards
                    fEvents = "Cards"
                    Select Case WhichMode
                        Case 0 'Add Cards
                            h_Str = "Card <" & Data & "> has been added"
                            aMode = "Add Card"
                        Case 1 'Edit Cards
                            h_Str = "Card <" & Data & "> has been edited"
                            aMode = "Edit Card"
                        Case 2 'Delete Cards
                            h_Str = "Card <" & Data & "> has been deleted"
                            aMode = "Delete Card"
                    End Select
                Case 1 'personnel
                    fEvents = "Personnel"
                    Select Case WhichMode
                        Case 0 'Add Personnel
                            h_Str = "Personnel <" & Data & "> has been added"
                            aMode = "Add Personnel"
                        Case 1 'Edit Personnel
                            h_Str = "Personnel <" & Data & "> has been edited"
                            aMode = "Edit Personnel"
                        Case 2 'Delete Personnel
                            h_Str = "Personnel <" & Data & "> has been deleted"
                            aMode = "Delete Personnel"
                    End Select
                Case 2 'Department
                    fEvents = "Department"
                    Select Case WhichMode
                        Case 0 'Department
                            h_Str = "Department <" & Data & "> has been added"
                            aMode = "Add Department"
                        Case 1 'Department
                            h_Str = "Department <" & Data & "> has been edited"
                            aMode = "Edit Department"
                        Case 2 'Department
                            h_Str = "Department <" & Data & "> has been deleted"
                            aMode = "Delete Department"
                    End Select
                Case 3 'Position
                    fEvents = "Position"
                    Select Case WhichMode
                        Case 0 'Position
                            h_Str = "Position <" & Data & "> has been added"
                            aMode = "Add Position"
                        Case 1 'Position
                            h_Str = "Position <" & Data & "> has been edited"
                            aMode = "Edit Position"
                        Case 2 'Position
                            h_Str = "Position <" & Data & "> has been deleted"
                            aMode = "Delete Position"
                    End Select
            End Select

            AuditTrail(h_Str, fEvents, aMode)
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmCards - AuditTrail(,,,) : " & ex.Message)
        Finally
            f_Db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the deletion dialog on its card tab with the settings it needs and a delegate back to
    ''' DelCardFromController. ShowDialog blocks, so the card totals are recounted only after the
    ''' dialog has closed.
    ''' </summary>
    Private Sub tsbtnDelCard_batch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnDelCard_batch.Click
        Try
            Dim Delete_Cards As New frmDelCards
            Delete_Cards.DBPath = DBPath
            Delete_Cards.User = User
            Delete_Cards.SelTab.SelectedIndex = 0
            Delete_Cards.CardDigit = CardDigit
            Delete_Cards.CPersonnel = CPersonnel
            Delete_Cards.CStaff = CStaff
            Delete_Cards.CDepartment = CDepartment
            Delete_Cards.CPosition = CPosition
            Delete_Cards.QueryCtrlType_MF = QueryCtrlType_MF
            Delete_Cards.QueuePrioHigh = QueuePrio.HghPrio
            Delete_Cards.QueuePrioMed = QueuePrio.MedPrio
            Delete_Cards.QueuePrioLow = QueuePrio.LowPrio
            ' The dialog has no connection of its own to the controller, so its commands reach
            ' SendCmd through this delegate.
            Delete_Cards.SendCmd = New frmDelCards.SendCmdDelegate(AddressOf DelCardFromController)
            Delete_Cards.ShowDialog(Me)
            Delete_Cards.Dispose()
            TotalCards(Nothing)
            CountUploadedCard(Nothing)
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmCards - tsbtnDelCardS_Upload_Remove_Click : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Its signature matches frmDelCards.SendCmdDelegate, so the deletion dialogs can forward their
    ''' command strings to this form's SendCmd.
    ''' </summary>
    Private Sub DelCardFromController(ByVal sCmd As String)
        SendCmd(sCmd)
    End Sub

    ''' <summary>
    ''' Opens the same deletion dialog on tab 1. Unlike the card tab, it is not given User,
    ''' CardDigit or the queue priorities, and no totals are refreshed afterwards.
    ''' </summary>
    Private Sub tsbtnDelStaff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnDelStaff.Click
        Dim Delete_Staff As New frmDelCards

        Delete_Staff.DBPath = DBPath
        Delete_Staff.SelTab.SelectedIndex = 1
        Delete_Staff.CPersonnel = CPersonnel
        Delete_Staff.CStaff = CStaff
        Delete_Staff.QueryCtrlType_MF = QueryCtrlType_MF
        Delete_Staff.CDepartment = CDepartment
        Delete_Staff.CPosition = CPosition
        Delete_Staff.SendCmd = New frmDelCards.SendCmdDelegate(AddressOf DelCardFromController)
        Delete_Staff.ShowDialog(Me)
        Delete_Staff.Dispose()
    End Sub

    ''' <summary>
    ''' Deletion dialog on tab 2, set up the same way as the staff tab.
    ''' </summary>
    Private Sub tsbtnDelDept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnDelDept.Click
        Dim Delete_Dept As New frmDelCards

        Delete_Dept.DBPath = DBPath
        Delete_Dept.SelTab.SelectedIndex = 2
        Delete_Dept.CPersonnel = CPersonnel
        Delete_Dept.CStaff = CStaff
        Delete_Dept.QueryCtrlType_MF = QueryCtrlType_MF
        Delete_Dept.CDepartment = CDepartment
        Delete_Dept.CPosition = CPosition
        Delete_Dept.SendCmd = New frmDelCards.SendCmdDelegate(AddressOf DelCardFromController)
        Delete_Dept.ShowDialog(Me)
        Delete_Dept.Dispose()
    End Sub

    ''' <summary>
    ''' Deletion dialog on tab 3, set up the same way as the staff tab.
    ''' </summary>
    Private Sub tsbtnDelPost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnDelPost.Click
        Dim Delete_Post As New frmDelCards

        Delete_Post.DBPath = DBPath
        Delete_Post.SelTab.SelectedIndex = 3
        Delete_Post.CPersonnel = CPersonnel
        Delete_Post.CStaff = CStaff
        Delete_Post.CDepartment = CDepartment
        Delete_Post.QueryCtrlType_MF = QueryCtrlType_MF
        Delete_Post.CPosition = CPosition
        Delete_Post.SendCmd = New frmDelCards.SendCmdDelegate(AddressOf DelCardFromController)
        Delete_Post.ShowDialog(Me)
        Delete_Post.Dispose()
    End Sub

    ''' <summary>
    ''' Opens the sorting dialog with Type 2 and shows only its department group box. In these sort
    ''' buttons, the Type number and the visible group box always go together.
    ''' </summary>
    Private Sub tsbtnDept_Sort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnDept_Sort.Click
        Dim Sort_Dept As New frmDelCards_Sort

        Sort_Dept.DBPath = DBPath
        Sort_Dept.Type = 2
        Sort_Dept.CPersonnel = CPersonnel
        Sort_Dept.CStaff = CStaff
        Sort_Dept.CDepartment = CDepartment
        Sort_Dept.CPosition = CPosition
        Sort_Dept.GrpBoxCards.Visible = False
        Sort_Dept.GrpBoxDept.Visible = True
        Sort_Dept.GrpBoxPersonnel.Visible = False
        Sort_Dept.GrpBoxPost.Visible = False
        Sort_Dept.ShowDialog(Me)
        Sort_Dept.Dispose()
    End Sub

    ''' <summary>
    ''' Sorting dialog with Type 3, showing only the position group box.
    ''' </summary>
    Private Sub tsbtnPost_Sorting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnPost_Sorting.Click
        Dim Sort_Post As New frmDelCards_Sort

        Sort_Post.DBPath = DBPath
        Sort_Post.Type = 3
        Sort_Post.CPersonnel = CPersonnel
        Sort_Post.CStaff = CStaff
        Sort_Post.CDepartment = CDepartment
        Sort_Post.CPosition = CPosition
        Sort_Post.GrpBoxCards.Visible = False
        Sort_Post.GrpBoxDept.Visible = False
        Sort_Post.GrpBoxPersonnel.Visible = False
        Sort_Post.GrpBoxPost.Visible = True
        Sort_Post.ShowDialog(Me)
        Sort_Post.Dispose()
    End Sub

    ''' <summary>
    ''' Sorting dialog with Type 1, showing only the personnel group box.
    ''' </summary>
    Private Sub tsbtnPersonnel_Sorting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnPersonnel_Sorting.Click
        Dim Sort_Personnel As New frmDelCards_Sort

        Sort_Personnel.DBPath = DBPath
        Sort_Personnel.Type = 1
        Sort_Personnel.CPersonnel = CPersonnel
        Sort_Personnel.CStaff = CStaff
        Sort_Personnel.CDepartment = CDepartment
        Sort_Personnel.CPosition = CPosition
        Sort_Personnel.GrpBoxCards.Visible = False
        Sort_Personnel.GrpBoxDept.Visible = False
        Sort_Personnel.GrpBoxPersonnel.Visible = True
        Sort_Personnel.GrpBoxPost.Visible = False
        Sort_Personnel.ShowDialog(Me)
        Sort_Personnel.Dispose()
    End Sub

    ''' <summary>
    ''' Sorting dialog with Type 0, showing only the card group box.
    ''' </summary>
    Private Sub tsbtnCard_Sorting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnCard_Sorting.Click
        Dim Sort_Cards As New frmDelCards_Sort

        Sort_Cards.DBPath = DBPath
        Sort_Cards.Type = 0
        Sort_Cards.CPersonnel = CPersonnel
        Sort_Cards.CStaff = CStaff
        Sort_Cards.CPosition = CPosition
        Sort_Cards.CDepartment = CDepartment
        Sort_Cards.GrpBoxCards.Visible = True
        Sort_Cards.GrpBoxDept.Visible = False
        Sort_Cards.GrpBoxPersonnel.Visible = False
        Sort_Cards.GrpBoxPost.Visible = False
        Sort_Cards.ShowDialog(Me)
        Sort_Cards.Dispose()
    End Sub

    Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPersonnel_StfCon1.KeyPress, txtPersonnel_StfMobile.KeyPress
        ' Only the ASCII codes 48 to 57 (the digits 0 to 9) are accepted. The second test lets
        ' backspace (code 8) through after the first test has blocked it.
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then e.Handled = True

        If Asc(e.KeyChar) = 8 Then : e.Handled = False : End If
    End Sub

    Private Sub txtBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPersonnel_StfAdd.KeyPress, txtPersonnel_StfEmail.KeyPress, txtDept_DeptDesc.KeyPress, txtDept_DeptID.KeyPress, txtPost_PostID.KeyPress, txtPost_PostDesc.KeyPress, txtPersonnel_StfICNo.KeyPress, txtPersonnel_StfNo.KeyPress, txtPersonnel_StfName.KeyPress
        ' The pipe is the field separator that query rows in this form are split on, and the
        ' apostrophe is the SQL string quote, so both are blocked as they are typed.
        If e.KeyChar = "|" Or e.KeyChar = "'" Or e.KeyChar = "*" Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Opens the expiry date extension dialog. The card grid is reloaded only when the dialog
    ''' returns Abort; any other result leaves the grid as it is.
    ''' </summary>
    Private Sub tsbtnDateExp_Cards_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnDateExp_Cards.Click
        Dim CardsDateExtension As New frmExtension.frmExtDate

        CardsDateExtension.DBPath = DBPath
        CardsDateExtension.Text = "Cards Expiry Date"
        CardsDateExtension.User = User
        If CardsDateExtension.ShowDialog(Me) = DialogResult.Abort Then
            PopulateCardGrid(Nothing)
        End If
        CardsDateExtension.Dispose()
    End Sub

    ''' <summary>
    ''' Applies the same digit-only filter as the card number box to the month spinner.
    ''' </summary>
    Private Sub nudMonth_Cards_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles nudMonth_Cards.KeyPress
        If IsNumeric(e.KeyChar) Then
            e.Handled = False
        Else
            If Not Char.IsControl(e.KeyChar) Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub nudMonth_Cards_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudMonth_Cards.ValueChanged
        ' Clamps the value to 120. Setting it to 120 raises this event again, but 120 is not above
        ' the limit, so the message is not shown a second time.
        If nudMonth_Cards.Value > 120 Then
            MsgBox("The extended month cannot over than 120", MsgBoxStyle.Critical, FrmTitle)
            nudMonth_Cards.Value = 120
        End If
    End Sub

    Private Sub btnCanc_Cards_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCanc_Cards.Click
        PnlExt_Cards.Visible = False
        nudMonth_Cards.Value = 0
    End Sub

    ''' <summary>
    ''' Extends the expiry date by the number of months entered, saves the card in edit mode, and
    ''' then refreshes the grid. Any failure, such as no current row, is logged and the panel stays
    ''' open.
    ''' </summary>
    Private Sub btnOK_Cards_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK_Cards.Click
        Try
            Dim sValidN As String = dgvCards_CardInfo.CurrentRow.Cells(4).Value
            sValidN = Mid(sValidN, 4, 3) & Mid(sValidN, 1, 3) & Mid(sValidN, 7, 4)

            ' The spinner text is converted to a month count. The date picker has to hold the new
            ' date before SaveCardInformation runs, and the "E" mode is set just before the save.
            dtpCards_ExpDate.Value = dtpCards_ExpDate.Value.AddMonths(nudMonth_Cards.Text.Trim)
            nudMonth_Cards.Value = 0
            PnlExt_Cards.Visible = False
            fCurrentCardMode = "E"
            SaveCardInformation()
            SetControl_Card("D")

            RefreshCardGrid()

            PnlExt_Cards.Visible = False
            nudMonth_Cards.Value = 0
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmCards  - btnOK_Cards_Click : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the extension panel with a count of zero and brings it in front of the other controls.
    ''' </summary>
    Private Sub BtnExt_Cards_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExt_Cards.Click
        nudMonth_Cards.Value = 0
        PnlExt_Cards.Visible = True
        PnlExt_Cards.BringToFront()
    End Sub

    'Search cards by card no, name or staff no
    Private Sub tsbtnSearch_Cards_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnSearch_Cards.Click
        ' Setting Checked raises the radio button handler below when the button was not already
        ' checked, which sets the label and the autocomplete list. Department search stays hidden
        ' on this tab.
        rbtnSrchName_Cards.Checked = True
        rbtnSrchCardNo_Cards.Visible = True
        rbtnSrchDept_Cards.Visible = False
        btn_Refresh.Visible = False
        PnlSearch_Cards.Visible = True
        PnlSearch_Cards.BringToFront()
        IsSearchMode = True 'search mode on
        SearchTab = "Cards"
    End Sub

    ''' <summary>
    ''' Called both when a radio button is checked and when one is unchecked, so it tests which
    ''' button is checked now instead of relying on the sender. The autocomplete source is cleared
    ''' first, so lists from earlier choices do not pile up.
    ''' </summary>
    Private Sub rbtnSrchName_Cards_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnSrchName_Cards.CheckedChanged, rbtnStfNo_Cards.CheckedChanged, rbtnSrchCardNo_Cards.CheckedChanged
        txtSrch_Cards.AutoCompleteCustomSource.Clear()
        If rbtnSrchCardNo_Cards.Checked = True Then
            lblSearchTag_Cards.Text = "Card No. :"
            If NoAutoComplete = False Then
                txtSrch_Cards.AutoCompleteCustomSource.AddRange(aCardNo)
            End If
        ElseIf rbtnSrchName_Cards.Checked = True Then
            lblSearchTag_Cards.Text = CStaff & " Name :"
            If NoAutoComplete = False Then
                txtSrch_Cards.AutoCompleteCustomSource.AddRange(aName)
            End If
        ElseIf rbtnStfNo_Cards.Checked = True Then
            lblSearchTag_Cards.Text = CStaff & " No. :"
            If NoAutoComplete = False Then
                txtSrch_Cards.AutoCompleteCustomSource.AddRange(aStfNo)
            End If
        ElseIf rbtnSrchDept_Cards.Checked = True Then
            lblSearchTag_Cards.Text = CDepartment
            If NoAutoComplete = False Then
                txtSrch_Cards.AutoCompleteCustomSource.AddRange(aDept)
            End If
        End If

        ' The search text is selected and focused so the next typed value replaces it.
        txtSrch_Cards.SelectAll()
        txtSrch_Cards.Focus()
    End Sub

End Class
