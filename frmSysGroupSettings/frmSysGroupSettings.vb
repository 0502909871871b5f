Imports System.Data.SqlClient

''' <summary>
''' System groups and their rights: one SystemGroup row (SysGroupTag, GroupFunction) per right code
''' of a group. The client reads these codes at login (ATD/CRD/DEV/MAP/SYS/TMR/TMZ/RPT/CPK/LFT/GAP/VST)
''' to enable its menus; SystemUser.SysGroupTag puts a user in a group. Opened from the client's
''' System Group menu.
''' </summary>
Public Class frmSysGroupSettings
    ''' <summary>
    ''' The database server name. Load copies it into SQL.DBServer, and RunCommand builds its own
    ''' connection string from it, so it must be set before the form is shown.
    ''' </summary>
    Public DBPath As String
    ''' <summary>
    ''' Written as the user column of every AuditTrail row this form adds.
    ''' </summary>
    Public CrtUser As String
    ' The names the site uses for personnel, staff, department and position.
    Public CPersonnel As String
    Public CStaff As String
    Public CDepartment As String
    Public CPosition As String
    ' The licensed modules ("CarPark", "TimeAttendance", "Lift", "Visitor"...); the rights of a
    ' module not in it are not offered.
    Public arrModule As ArrayList

    ''' <summary>
    ''' SQL serves the reads (the group list, a group's codes and the user check), while RunCommand
    ''' performs every write.
    ''' </summary>
    Dim SQL As New clsDB.clsDatabase
    Dim LOG As New clsLogs.clsLogs
    Dim FrmTitle As String = "MAIS 2 Client"
    ' "N" while a new group is typed in, "E" while the selected one is edited.
    Dim Mode As String = "E"
    ' The rights offered: code and what it allows.
    Dim Rights As New List(Of KeyValuePair(Of String, String))

    ''' <summary>
    ''' The right codes, as the database setup seeds them for Administrator: the first digit picks
    ''' the menu, the second its action (1 add, 2 edit, 3 delete; 0 the whole menu).
    ''' </summary>
    Private Sub BuildRights()
        ' An empty or Nothing site name falls back to the default word, so labels are never blank;
        ' with CPersonnel = "" the second card menu reads "Personnel - Add".
        Dim Person As String = If(String.IsNullOrEmpty(CPersonnel), "Personnel", CPersonnel)
        Dim Dept As String = If(String.IsNullOrEmpty(CDepartment), "Department", CDepartment)
        Dim Post As String = If(String.IsNullOrEmpty(CPosition), "Position", CPosition)
        ' The order of Rights is the order of the checklist, because Load adds items in this order
        ' and the handlers map checklist index i to Rights(i). Clearing first keeps a second call
        ' from doubling the entries.
        Rights.Clear()
        ' Menu 1 with actions 1 to 6 gives CRD11 through CRD16, labelled "Card - Add" up to "Card
        ' - Right 6".
        AddRights("CRD", 1, "Card", 1, 6)
        AddRights("CRD", 2, Person, 1, 3)
        AddRights("CRD", 3, Dept, 1, 3)
        AddRights("CRD", 4, Post, 1, 3)
        AddRights("CRD", 5, "Card Category", 1, 3)
        ' First and Last of 0 give a single code ending in 0, here CRD60 "Locate Card", for the
        ' whole menu.
        AddRights("CRD", 6, "Locate Card", 0, 0)
        AddRights("CRD", 7, "Temporary Card", 0, 0)
        AddRights("MAP", 1, "Map Design", 0, 0)
        AddRights("MAP", 2, "Area", 0, 0)
        AddRights("SYS", 1, "System Group", 1, 3)
        AddRights("SYS", 2, "System User", 1, 3)
        AddRights("DEV", 1, "Door Parameter", 1, 2)
        AddRights("DEV", 2, "Device Settings", 1, 1)
        AddRights("DEV", 3, "PIN Code", 1, 6)
        AddRights("DEV", 5, "Door Timezone", 1, 3)
        AddRights("DEV", 6, "Door Event", 0, 0)
        AddRights("DEV", 7, "Door Access", 1, 3)
        AddRights("DEV", 8, "Floor Access", 1, 3)
        AddRights("DEV", 9, "Holiday", 1, 3)
        If HasModule("TimeAttendance") Then
            Dim Attd() As String = {"Work Schedule", "Process Attendance", "Attendance Report", "Attendance Editor", "Attendance Reader"}
            For i As Integer = 1 To 5
                ' Attd is zero-based, so menu i takes name i - 1: ATD10 is "Work Schedule" and
                ' ATD50 is "Attendance Reader".
                AddRights("ATD", i, Attd(i - 1), 0, 0)
            Next
        End If
        ' These three codes are added as fixed strings, without going through AddRights.
        Rights.Add(New KeyValuePair(Of String, String)("TMR00", "Timer"))
        Rights.Add(New KeyValuePair(Of String, String)("TMZ00", "Timezone"))
        Rights.Add(New KeyValuePair(Of String, String)("RPT00", "Report"))
        If HasModule("CarPark") Then
            For i As Integer = 1 To 5
                ' This gives CPK10 to CPK50, labelled "Car Park 1" to "Car Park 5".
                AddRights("CPK", i, "Car Park " & i, 0, 0)
            Next
        End If
        If HasModule("Lift") Then
            AddRights("LFT", 1, "Lift Floor Zone", 1, 4)
            AddRights("LFT", 2, "Floor Selection", 1, 3)
            AddRights("LFT", 3, "Floor Zone", 1, 3)
        End If
        ' The GAP codes GAP10, GAP20 and GAP30 are offered whatever arrModule holds.
        For i As Integer = 1 To 3
            AddRights("GAP", i, "Global Anti-Passback " & i, 0, 0)
        Next
        If HasModule("Visitor") Then
            Dim Vst() As String = {"Visitor", "Visitor Lift Timezone", "Visitor Time Access", "Visitor Lift Access", "Visitor Report"}
            ' The loop starts at 0, so the menu digits run 0 to 4: VST00 "Visitor" up to VST40
            ' "Visitor Report".
            For i As Integer = 0 To 4
                AddRights("VST", i, Vst(i), 0, 0)
            Next
        End If
    End Sub

    ''' <summary>
    ''' The code is Prefix, Menu and the action digit joined as text. The action digit must stay
    ''' within 0 to 6, the indexes of Action, or Action(a) throws. If First is greater than Last,
    ''' nothing is added.
    ''' </summary>
    Private Sub AddRights(ByVal Prefix As String, ByVal Menu As Integer, ByVal Name As String, ByVal First As Integer, ByVal Last As Integer)
        Dim Action() As String = {"", "Add", "Edit", "Delete", "Right 4", "Right 5", "Right 6"}
        For a As Integer = First To Last
            ' For a = 0 no suffix is added, so Action(0) is never read.
            Rights.Add(New KeyValuePair(Of String, String)(Prefix & Menu & a, Name & If(a = 0, "", " - " & Action(a))))
        Next
    End Sub

    Private Function HasModule(ByVal Name As String) As Boolean
        ' A Nothing list means no optional module. IndexOf compares with Equals, so a string name
        ' must match exactly, including case.
        Return arrModule IsNot Nothing AndAlso arrModule.IndexOf(Name) >= 0
    End Function

    Private Sub frmSysGroupSettings_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        SQL.DBServer = DBPath
        ' BuildRights must run before the checklist is filled, so that the item indexes line up
        ' with Rights.
        BuildRights()
        clbRights.Items.Clear()
        For Each r In Rights
            clbRights.Items.Add(r.Key & "  " & r.Value)
        Next
        PopulateList()
    End Sub

    Private Sub PopulateList()
        Dim Result As New ArrayList
        lstGroup.Items.Clear()
        If Not SQL.ExecuteSQLQuery("SELECT DISTINCT SysGroupTag FROM SystemGroup ORDER BY SysGroupTag", Result) Then
            MsgBox("Unable to load system groups from database.", MsgBoxStyle.Exclamation, FrmTitle)
            LOG.WriteErrLog(0, "frmSysGroupSettings - PopulateList : Failed to retrieve info from SystemGroup table")
            Return
        End If
        For Each Row As String In Result
            ' Each result row is a string whose fields are separated by "|"; the first field,
            ' trimmed, is the tag.
            lstGroup.Items.Add(Split(Row, "|")(0).Trim)
        Next
    End Sub

    Private Sub lstGroup_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lstGroup.SelectedIndexChanged
        ' An index of -1, as after ClearSelected in btnAdd or Items.Clear in PopulateList, returns
        ' here, so new mode and its empty fields are left alone.
        If lstGroup.SelectedIndex < 0 Then Return
        Dim Tag As String = lstGroup.SelectedItem
        Dim Result As New ArrayList
        SQL.ExecuteSQLQuery("SELECT GroupFunction FROM SystemGroup WHERE SysGroupTag = @p0", Result, New SqlParameter("@p0", Tag))
        ' Codes are upper-cased so that a stored "crd11" still checks CRD11, because List.Contains
        ' compares case-sensitively.
        Dim Codes As List(Of String) = Result.Cast(Of String)().Select(Function(r) Split(r, "|")(0).Trim.ToUpper).ToList()
        For i As Integer = 0 To Rights.Count - 1
            clbRights.SetItemChecked(i, Codes.Contains(Rights(i).Key))
        Next
        txtTag.Text = Tag
        ' The tag is locked while editing because save deletes and inserts under the typed tag; a
        ' changed tag would write a separate group.
        txtTag.ReadOnly = True
        Mode = "E"
    End Sub

    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAdd.Click
        ' Mode "N" switches on the duplicate-tag check in btnSave_Click.
        Mode = "N"
        lstGroup.ClearSelected()
        txtTag.ReadOnly = False
        txtTag.Text = ""
        For i As Integer = 0 To clbRights.Items.Count - 1
            clbRights.SetItemChecked(i, False)
        Next
        txtTag.Focus()
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
        ' The text is trimmed, so a tag of only spaces is treated as empty.
        Dim Tag As String = txtTag.Text.Trim
        If Tag = "" Then
            MsgBox("Tag of the system group cannot be left empty. Enter a valid tag for this system group!", MsgBoxStyle.Exclamation, FrmTitle)
            Return
        End If
        If clbRights.CheckedIndices.Count = 0 Then
            MsgBox("Select at least one right for this system group!", MsgBoxStyle.Exclamation, FrmTitle)
            Return
        End If
        ' Duplicates are checked only in new mode, against the listed tags and ignoring case, so
        ' "admin" clashes with "Admin".
        If Mode = "N" AndAlso lstGroup.Items.Cast(Of String)().Any(Function(t) String.Equals(t, Tag, StringComparison.OrdinalIgnoreCase)) Then
            MsgBox("The tag has been used. Please use another tag.", MsgBoxStyle.Exclamation, FrmTitle)
            Return
        End If
        ' The rights not offered here (modules not licensed) stay as they are.
        Dim Offered As String = String.Join(",", Rights.Select(Function(r, i) "@p" & (i + 1)))
        ' @p0 is the tag and @p1 to @pN are the offered codes in Rights order, which matches
        ' RunCommand naming Values(i) as "@p" & i. With three offered rights the list reads IN
        ' (@p1,@p2,@p3).
        If Not RunCommand("DELETE FROM SystemGroup WHERE SysGroupTag = @p0 AND GroupFunction IN (" & Offered & ")", _
                          New Object() {Tag}.Concat(Rights.Select(Function(r) CObj(r.Key))).ToArray) Then
            MsgBox("Unable to save to the database.", MsgBoxStyle.Exclamation, FrmTitle)
            Return
        End If
        For Each i As Integer In clbRights.CheckedIndices
            ' CheckedIndices holds checklist indexes, and each maps to Rights(i).Key, giving one
            ' row per checked right.
            RunCommand("INSERT INTO SystemGroup (SysGroupTag, GroupFunction) VALUES (@p0, @p1)", Tag, Rights(i).Key)
        Next
        If Mode = "N" Then
            AuditTrail("System group <" & Tag & "> added", "Add")
        Else
            AuditTrail("System group <" & Tag & "> editted", "Edit")
        End If
        MsgBox("System group has been saved successfully.", MsgBoxStyle.Information, FrmTitle)
        PopulateList()
        ' Setting SelectedItem raises SelectedIndexChanged, which reloads the checks from the
        ' database, locks the tag and sets Mode back to "E".
        lstGroup.SelectedItem = Tag
    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDelete.Click
        If lstGroup.SelectedIndex < 0 Then
            MsgBox("Please select a system group to delete.", MsgBoxStyle.Exclamation, FrmTitle)
            Return
        End If
        Dim Tag As String = lstGroup.SelectedItem
        ' The Administrator group is refused in any letter case.
        If String.Equals(Tag, "Administrator", StringComparison.OrdinalIgnoreCase) Then
            MsgBox("Administrator group cannot be deleted.", MsgBoxStyle.Exclamation, FrmTitle)
            Return
        End If
        Dim Used As New ArrayList
        ' The group counts as in use only when the query succeeds and returns at least one user.
        If SQL.ExecuteSQLQuery("SELECT Username FROM SystemUser WHERE SysGroupTag = @p0", Used, New SqlParameter("@p0", Tag)) AndAlso Used.Count > 0 Then
            MsgBox("The system group is being used. Delete will not be proceeded.", MsgBoxStyle.Exclamation, FrmTitle)
            Return
        End If
        If MsgBox("Are you sure you want to delete?", MsgBoxStyle.YesNo, FrmTitle) = MsgBoxResult.No Then Return
        ' Unlike save, this removes every row of the group, including codes that are not offered
        ' here.
        If Not RunCommand("DELETE FROM SystemGroup WHERE SysGroupTag = @p0", Tag) Then
            MsgBox("Unable to delete system group " & Tag & " from the database", MsgBoxStyle.Exclamation, FrmTitle)
            Return
        End If
        AuditTrail("System group <" & Tag & "> deleted", "Delete")
        txtTag.Text = ""
        PopulateList()
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub AuditTrail(ByVal Desc As String, ByVal Action As String)
        ' The values fill the columns in this order: date as yyyyMMdd, time as HHmmss (2:05:09 pm
        ' gives "140509"), user, description, machine name, the fixed form name, then the action.
        If Not RunCommand("INSERT INTO AuditTrail VALUES (@p0, @p1, @p2, @p3, @p4, 'frmSysGroupSettings', @p5)", _
                          Date.Now.ToString("yyyyMMdd"), Date.Now.ToString("HHmmss"), CrtUser, Desc, My.Computer.Name, Action) Then
            MsgBox("Unable to insert data into Audit Trail", MsgBoxStyle.Critical, FrmTitle)
        End If
    End Sub

    ''' <summary>Runs one statement with its values as parameters @p0, @p1, ...</summary>
    Private Function RunCommand(ByVal SQLStr As String, ByVal ParamArray Values() As Object) As Boolean
        ' The same connection settings as clsDB.clsDatabase.
        Dim Conn As New SqlConnection("SERVER=" & DBPath & ";DATABASE=VelraVik;User ID=LORVARENSol08;Password=<SERVICE_LOGIN_PASSWORD>;Trusted_Connection=FALSE;Persist Security Info=False")
        Try
            Conn.Open()
            Dim Cmd As New SqlCommand(SQLStr, Conn)
            For i As Integer = 0 To Values.Length - 1
                ' A Nothing value is sent as an empty string.
                Cmd.Parameters.AddWithValue("@p" & i, If(Values(i), ""))
            Next
            Cmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            ' On failure, the message and the statement text are logged and False is returned,
            ' leaving each caller to decide whether to show a message.
            LOG.WriteErrLog(2, "frmSysGroupSettings - RunCommand : " & ex.Message & " <" & SQLStr & ">")
            Return False
        Finally
            ' The Finally block runs after both the Return True and the Return False paths, so the
            ' connection is closed either way.
            Conn.Close()
        End Try
    End Function
End Class
