''' <summary>
''' Picks one staff, door accessibility, lift accessibility, floor selection tag or temporary card
''' from the database and gives it to the form that opened it (mode S_Staff, S_DoorAcc, S_LiftAcc,
''' S_FlrSelTag, S_Temp on frmCards; S_AdvDoorAcc, S_AdvLiftAcc, S_AdvStaff on frmAdvCards).
''' </summary>
Public Class frmSelect_CardInfo
    Inherits Form

    ''' <summary>
    ''' The value of mode decides two things: which query the Load handler runs and which owner
    ''' field the OK handler fills. A value not listed in either Select Case leaves the list empty.
    ''' </summary>
    Public mode As String = ""
    Public DBPath As String
    Public arrModule As New ArrayList
    ''' <summary>
    ''' Only CStaff is read here. It names the item in the window title for the staff modes, and
    ''' "Staff" is used when it is empty.
    ''' </summary>
    Public CPersonnel, CStaff, CPosition, CDepartment As String
    Friend WithEvents lstSel_Items As New ListBox
    Friend WithEvents btnSel_OK As New Button
    Friend WithEvents btnSel_Cancel As New Button

    Public Sub New()
        Text = "Select" : Size = New Size(320, 380) : FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent : MaximizeBox = False : MinimizeBox = False
        lstSel_Items.SetBounds(8, 8, 290, 290)
        btnSel_OK.SetBounds(140, 308, 75, 25) : btnSel_OK.Text = "OK"
        btnSel_Cancel.SetBounds(222, 308, 75, 25) : btnSel_Cancel.Text = "Cancel"
        Controls.AddRange(New Control() {lstSel_Items, btnSel_OK, btnSel_Cancel})
        AcceptButton = btnSel_OK : CancelButton = btnSel_Cancel
    End Sub

    Private Sub frmSelect_CardInfo_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Dim sql As String = ""
        ' Each Adv mode runs the same query as its plain counterpart. The two differ only in where
        ' the OK handler writes the chosen value.
        Select Case mode
            Case "S_Staff", "S_AdvStaff"
                Text = "Select " & If(String.IsNullOrEmpty(CStaff), "Staff", CStaff)
                sql = "SELECT StaffNo, Name FROM Personnel ORDER BY StaffNo"
            Case "S_DoorAcc", "S_AdvDoorAcc"
                Text = "Select Door Accessibility"
                sql = "SELECT DISTINCT AccTag FROM Accessibility ORDER BY AccTag"
            Case "S_LiftAcc", "S_AdvLiftAcc"
                Text = "Select Lift Accessibility"
                sql = "SELECT DISTINCT LiftAccTag FROM LiftAccessibility ORDER BY LiftAccTag"
            Case "S_FlrSelTag"
                Text = "Select Floor Selection"
                sql = "SELECT FlrSelTag FROM FlrSelection ORDER BY FlrSelTag"
            Case "S_Temp"
                Text = "Select Temporary Card"
                sql = "SELECT CardNo FROM Cards WHERE CardType = 'TMP' ORDER BY CardNo"
        End Select
        ' A mode with no query stops here, before any database object is created, so the list
        ' stays empty.
        If sql = "" Then Exit Sub
        Dim db As New clsDB.clsDatabase
        Dim rows As New ArrayList
        db.DBServer = DBPath
        Try
            If Not db.ExecuteSQLQuery(sql, rows) Then
                MsgBox("Unable to load the list from the database.", MsgBoxStyle.Exclamation, Text)
                Exit Sub
            End If
            ' Each row comes back as one "|"-separated string. If a row splits into more than two
            ' fields, the first two are shown as "value - name": for example, "0042|B|" splits
            ' into three fields and shows as "0042 - B". Otherwise only the trimmed first field is
            ' shown.
            For Each r As String In rows
                Dim f() As String = Split(r, "|")
                lstSel_Items.Items.Add(If(f.Length > 2, f(0).Trim & " - " & f(1).Trim, f(0).Trim))
            Next
        Finally
            ' Closing in Finally also covers the early Exit Sub taken after a failed query.
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking an item works the same as OK. With nothing selected, the handler returns and
    ''' the dialog stays open.
    ''' </summary>
    Private Sub btnSel_OK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSel_OK.Click, lstSel_Items.DoubleClick
        If lstSel_Items.SelectedIndex < 0 Then Exit Sub
        Dim item As String = lstSel_Items.SelectedItem.ToString
        Dim value As String = item, name As String = ""
        ' This undoes the Load formatting. Text before the first " - " is the value and the rest
        ' is the name, so "0042 - B" gives value "0042" and name "B". An item without the
        ' separator is used whole, with an empty name.
        Dim i As Integer = item.IndexOf(" - ")
        If i >= 0 Then value = item.Substring(0, i) : name = item.Substring(i + 3)
        ' Owner must be a frmCards or frmAdvCards that matches the mode, or CType throws. Only
        ' S_Staff passes the name on; every other mode writes just the value into a text box.
        Select Case mode
            Case "S_Staff" : CType(Owner, frmCards).SelStaffNo(value, name)
            Case "S_DoorAcc" : CType(Owner, frmCards).SelDoorAcc(value)
            Case "S_LiftAcc" : CType(Owner, frmCards).txtCards_LiftAcc.Text = value
            Case "S_FlrSelTag" : CType(Owner, frmCards).txtCards_FlrSelTag.Text = value
            Case "S_Temp" : CType(Owner, frmCards).txtCards_CardNo.Text = value
            Case "S_AdvDoorAcc" : CType(Owner, frmAdvCards).txtDoor_Acc.Text = value
            Case "S_AdvLiftAcc" : CType(Owner, frmAdvCards).txtLift_Acc.Text = value
            Case "S_AdvStaff" : CType(Owner, frmAdvCards).txtStaffNo.Text = value
        End Select
        ' Setting DialogResult before Close lets a ShowDialog caller tell a pick (OK) from a
        ' cancel.
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub btnSel_Cancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSel_Cancel.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub
End Class
