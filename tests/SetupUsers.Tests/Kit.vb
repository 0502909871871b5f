Imports System.Reflection
Imports System.Text.RegularExpressions

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>VelraVik rows (SQL Server stand-in at 127.0.0.1) and form members for the setup/users/import tests.</summary>
Friend Module Kit
    Friend Const Server As String = "127.0.0.1"

    ''' <summary>
    ''' Runs the query through clsDatabase and fails the test with the SQL as the message if it
    ''' fails. Each returned row is normalized: every trailing "|" is stripped, the rest is split on
    ''' "|", each column is trimmed and the columns are rejoined with "|". For example "1 |1 |"
    ''' becomes "1|1", and "a|b||" becomes "a|b" because TrimEnd also removes the separators of
    ''' empty trailing columns.
    ''' </summary>
    Friend Function Rows(ByVal sql As String) As List(Of String)
        Ensure()
        Dim c As New clsDB.clsDatabase With {.DBServer = Server}
        Dim r As New ArrayList
        Assert.True(c.ExecuteSQLQuery(sql, r), sql)
        Return r.Cast(Of String)().Select(Function(s) String.Join("|", s.TrimEnd("|"c).Split("|"c).Select(Function(x) x.Trim()))).ToList()
    End Function

    ''' <summary>
    ''' Each statement gets its own clsDatabase and its own assertion. The first statement that
    ''' fails throws, so the statements after it never run.
    ''' </summary>
    Friend Sub Exec(ByVal ParamArray sql() As String)
        Ensure()
        For Each s In sql
            Dim c As New clsDB.clsDatabase With {.DBServer = Server}
            Assert.True(c.ExecuteSQLCommand(s), s)
        Next
    End Sub

    ''' <summary>
    ''' Module-wide flag. Ensure sets it before probing, so the probe and any database creation run
    ''' at most once per test run, even if creation throws.
    ''' </summary>
    Private Ready As Boolean

    ''' <summary>Makes VelraVik with 045's own CreateDatabase when it is not there yet.</summary>
    Private Sub Ensure()
        If Ready Then Return
        Ready = True
        Dim c As New clsDB.clsDatabase With {.DBServer = Server}
        ' Only if the server answers and a SystemGroup query succeeds is the database taken as
        ' present. Otherwise it is created.
        If c.CheckDBConnection() AndAlso c.ExecuteSQLQuery("SELECT COUNT(*) FROM SystemGroup", New ArrayList) Then Return
        Dim dir As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        ' Climbs from the test's base directory until a folder holding stubs/SqlServer is found.
        ' If no ancestor has it, Parent becomes Nothing and the next FullName access throws.
        Do Until Directory.Exists(Path.Combine(dir.FullName, "stubs", "SqlServer"))
            dir = dir.Parent
        Loop
        Dim json As String = File.ReadAllText(Path.Combine(dir.FullName, "stubs", "SqlServer", "standin.json"))
        Using frm As New IxtaVel.frmSQLSetup
            frm.Controls.Find("cbo_SvrName", True)(0).Text = Server
            ' Pulls the quoted string value of the AdminLogin key out of the JSON text. If there
            ' is no match, Groups(1).Value is an empty string.
            frm.Controls.Find("txt_Slogin", True)(0).Text = Regex.Match(json, """AdminLogin""\s*:\s*""([^""]*)""").Groups(1).Value
            frm.Controls.Find("txt_Spwd", True)(0).Text = Regex.Match(json, """AdminPassword""\s*:\s*""([^""]*)""").Groups(1).Value
            ' The server and credential boxes must be filled before this call, because the form's
            ' own non-public CreateDatabase reads them. Exceptions inside it arrive wrapped in a
            ' TargetInvocationException.
            GetType(IxtaVel.frmSQLSetup).GetMethod("CreateDatabase", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm, Nothing)
        End Using
    End Sub

    ''' <summary>A designer control of a form (a Friend WithEvents property).</summary>
    Friend Function Ctl(Of T)(ByVal frm As Form, ByVal name As String) As T
        ' Looks up the control as a property of any visibility. An unknown name makes GetProperty
        ' return Nothing, and the GetValue call then throws.
        Return CType(frm.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(frm), T)
    End Function

    ''' <summary>
    ''' Only non-public instance fields are searched, so a public field of that name is not found.
    ''' </summary>
    Friend Function Field(ByVal frm As Object, ByVal name As String) As Object
        Return frm.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(frm)
    End Function

    ''' <summary>
    ''' Only non-public instance methods are searched. The arguments must match the method's
    ''' parameters, and any return value is discarded.
    ''' </summary>
    Friend Sub Invoke(ByVal frm As Object, ByVal name As String, ByVal ParamArray args() As Object)
        frm.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm, args)
    End Sub

    ''' <summary>Closes forms the code shows modally (summary windows), by type name, while a modal loop runs.</summary>
    Friend NotInheritable Class FormCloser
        Implements IDisposable
        ''' <summary>
        ''' Type names of the forms this closer ended, in the order they were closed.
        ''' </summary>
        Public ReadOnly Seen As New List(Of String)
        Private ReadOnly names As String()
        ''' <summary>
        ''' A Windows Forms timer ticks on the UI thread, so it only fires while a message loop
        ''' pumps, such as the modal loop of ShowDialog.
        ''' </summary>
        Private WithEvents tmr As New Timer With {.Interval = 100}
        Public Sub New(ParamArray typeNames As String())
            names = typeNames
            tmr.Start()
        End Sub
        Private Sub tmr_Tick(sender As Object, e As EventArgs) Handles tmr.Tick
            For Each f As Form In Application.OpenForms
                ' Setting DialogResult on a visible modal form ends its ShowDialog. Exit For
                ' handles one form per tick, because closing a form changes OpenForms.
                If names.Contains(f.GetType().Name) AndAlso f.Visible AndAlso f.Modal Then
                    Seen.Add(f.GetType().Name)
                    f.DialogResult = DialogResult.OK
                    Exit For
                End If
            Next
        End Sub
        ''' <summary>
        ''' Once disposed, no further ticks run, so dialogs that appear later are left open.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            tmr.Stop()
            tmr.Dispose()
        End Sub
    End Class
    ''' <summary>Answers Mono's open/save file dialogs while a modal loop runs: types the next path
    ''' into the dialog's file-name box and presses its Open/Save button (the dialog's own accept code).</summary>
    Friend NotInheritable Class FileDialogAnswerer
        Implements IDisposable
        ''' <summary>
        ''' Caption of each dialog that was answered, in order.
        ''' </summary>
        Public ReadOnly Titles As New List(Of String)
        ''' <summary>
        ''' One path per dialog, consumed in order. When the queue is empty, ticks do nothing and
        ''' later dialogs stay open.
        ''' </summary>
        Private ReadOnly paths As New Queue(Of String)
        Private WithEvents tmr As New Timer With {.Interval = 100}
        Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
        Public Sub New(ParamArray files As String())
            For Each p In files
                paths.Enqueue(p)
            Next
            tmr.Start()
        End Sub
        Private Sub tmr_Tick(sender As Object, e As EventArgs) Handles tmr.Tick
            If paths.Count = 0 Then Return
            For Each f As Form In Application.OpenForms
                ' A file dialog is found through its hosting DialogForm, whose non-public owner
                ' field points back to the FileDialog. Other DialogForms are skipped.
                If f.GetType().Name <> "DialogForm" OrElse Not f.Visible Then Continue For
                Dim dlg = TryCast(f.GetType().GetField("owner", Flags).GetValue(f), FileDialog)
                If dlg Is Nothing Then Continue For
                Titles.Add(f.Text)
                CType(GetType(FileDialog).GetField("fileNameComboBox", Flags).GetValue(dlg), ComboBox).Text = paths.Dequeue()
                ' Calling the dialog's own accept handler runs its normal path checks, then closes
                ' it with the typed file name.
                GetType(FileDialog).GetMethod("OnClickOpenSaveButton", Flags).Invoke(dlg, {Nothing, EventArgs.Empty})
                Exit For
            Next
        End Sub
        ''' <summary>
        ''' Stops answering. Paths still queued are dropped.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            tmr.Stop()
            tmr.Dispose()
        End Sub
    End Class
End Module
