Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the forms under test on one UI thread and answers the message boxes and dialogs they open,
''' recording each message box's text.
''' </summary>
Public Module Ui

    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private UiThread As Thread
    Private ReadOnly Seen As New HashSet(Of Form)

    ''' <summary>Texts of the message boxes shown so far (cleared by Reset).</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>Answers for the next Yes/No boxes; when empty, Yes is clicked. OK boxes get OK.</summary>
    Public ReadOnly Answers As New Queue(Of DialogResult)
    ''' <summary>Called (posted to the dialog) for every other modal dialog that opens.</summary>
    Public OnDialog As Action(Of Form)

    Public Sub Reset()
        Messages.Clear()
        Answers.Clear()
        OnDialog = Nothing
    End Sub

    ''' <summary>Runs body on the UI thread and waits for it; its exception is rethrown here.</summary>
    Public Sub Run(ByVal body As Action)
        SyncLock Work
            If UiThread Is Nothing Then
                UiThread = New Thread(AddressOf UiLoop) With {.IsBackground = True}
                UiThread.SetApartmentState(ApartmentState.STA)
                UiThread.Start()
            End If
        End SyncLock
        Dim err As Exception = Nothing
        Using done As New ManualResetEventSlim
            Work.Add(Sub()
                         Try
                             body()
                         Catch ex As Exception
                             err = ex
                         Finally
                             done.Set()
                         End Try
                     End Sub)
            If Not done.Wait(TimeSpan.FromMinutes(3)) Then Throw New TimeoutException("UI step did not finish; messages: " & String.Join(" / ", Messages))
        End Using
        If err IsNot Nothing Then Throw New Exception(err.Message, err)
    End Sub

    Private Sub UiLoop()
        Dim t As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler t.Tick, AddressOf Answer
        t.Start()
        For Each a In Work.GetConsumingEnumerable()
            a()
        Next
    End Sub

    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Visible OrElse Seen.Contains(f) Then Continue For
            If f.GetType().Name.Contains("MessageBox") Then
                Seen.Add(f)
                Dim fi = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Messages.Add(If(fi IsNot Nothing, CStr(fi.GetValue(f)), f.Text))
                Dim buttons = f.Controls.OfType(Of Button)().ToList()
                Dim want As String = "OK"
                If buttons.Any(Function(b) b.Text.Replace("&", "") = "Yes") Then
                    want = If(Answers.Count > 0, Answers.Dequeue().ToString(), "Yes")
                End If
                Dim btn = buttons.FirstOrDefault(Function(b) b.Text.Replace("&", "") = want)
                btn = If(btn, buttons.First())
                f.DialogResult = CType([Enum].Parse(GetType(DialogResult), btn.Text.Replace("&", "")), DialogResult)
            ElseIf f.Modal AndAlso OnDialog IsNot Nothing Then
                Seen.Add(f)
                Dim h = OnDialog
                f.BeginInvoke(Sub() h(f))
            End If
        Next
    End Sub

    ''' <summary>A control or tool strip item of a form, by its field name.</summary>
    Public Function Ctl(Of T)(ByVal f As Object, ByVal name As String) As T
        Dim p = f.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
        Return CType(p.GetValue(f, Nothing), T)
    End Function

    ''' <summary>Raises a grid's CellClick on the given row, as a mouse click on it would.</summary>
    Public Sub ClickRow(ByVal grid As DataGridView, ByVal rowIndex As Integer)
        grid.CurrentCell = grid.Rows(rowIndex).Cells(0)
        Dim m = GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.Instance Or BindingFlags.NonPublic)
        m.Invoke(grid, New Object() {New DataGridViewCellEventArgs(0, rowIndex)})
    End Sub

    Public Function RowOf(ByVal grid As DataGridView, ByVal firstCell As String) As Integer
        For i As Integer = 0 To grid.Rows.Count - 1
            If CStr(grid.Rows(i).Cells(0).Value).Trim = firstCell Then Return i
        Next
        Return -1
    End Function

End Module
