Imports System.Reflection

''' <summary>
''' Rows in VelraVik behind the SQL Server stand-in (127.0.0.1) through the clsDatabase the forms
''' use, and access to a form's private members by name.
''' </summary>
Public Module Db
    Public Const Server As String = "127.0.0.1"

    Public Sub Exec(ByVal ParamArray sql() As String)
        For Each s In sql
            Dim d As New clsDB.clsDatabase With {.DBServer = Server}
            If Not d.ExecuteSQLCommand(s) Then Throw New Exception("SQL failed: " & s)
        Next
    End Sub

    Public Function Rows(ByVal sql As String) As List(Of String())
        Dim d As New clsDB.clsDatabase With {.DBServer = Server}
        Dim a As New ArrayList
        If Not d.ExecuteSQLQuery(sql, a) Then Throw New Exception("SQL failed: " & sql)
        Return a.Cast(Of String)().Select(Function(r) r.TrimEnd("|"c).Split("|"c).Select(Function(c) c.Trim).ToArray()).ToList()
    End Function

    ''' <summary>A lift reader (controller type 04) with its unit number.</summary>
    Public Sub AddReader(ByVal tag As String, ByVal unitNo As String, ByVal ctrlType As String)
        Exec("DELETE FROM Reader WHERE ReaderTag = '" & tag & "'",
             "INSERT INTO Reader (ReaderTag, UnitNo, ControllerType, Description, AreaIn, AreaOut, PINOffset, LockReleaseTime, ATZ_LockRelease, Enable_ATZLR, ATZ_PIN, AntiPassback, InhibitAccess, CardDatabase, CardPIN, DoorSensor, FloorPlan) " &
             "VALUES ('" & tag & "', '" & unitNo & "', '" & ctrlType & "', '', '', '', '00', '05', '', '0', '', '0', '0', '1', '0', '0', '')")
    End Sub

    Public Function Ctl(Of T As Control)(ByVal frm As Form, ByVal name As String) As T
        Dim found = frm.Controls.Find(name, True)
        If found.Length > 0 Then Return CType(found(0), T)
        ' Mono's Controls.Find does not look inside SplitContainer panels: the form's own field.
        Return CType(frm.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(frm), T)
    End Function

    ''' <summary>A click as the user gives it; Mono's PerformClick drops it where CanSelect is false
    ''' (buttons in a SplitContainer panel).</summary>
    Public Sub Press(ByVal b As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(b, {EventArgs.Empty})
    End Sub

    Public Function Field(ByVal obj As Object, ByVal name As String) As Object
        Return obj.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(obj)
    End Function

    Public Function CallPrivate(ByVal obj As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Return obj.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(obj, args)
    End Function
End Module

''' <summary>Acts once on the first visible form of type T (a dialog the code opens modally), from
''' a timer that the dialog's own message loop runs.</summary>
Public NotInheritable Class OnDialog(Of T As Form)
    Implements IDisposable
    Private ReadOnly act As Action(Of T)
    Public Done As Boolean
    Private WithEvents tmr As New Timer With {.Interval = 50}

    Public Sub New(ByVal act As Action(Of T))
        Me.act = act
        tmr.Start()
    End Sub

    Private Sub tmr_Tick(sender As Object, e As EventArgs) Handles tmr.Tick
        ' Not from a DoEvents inside the dialog's own Load/Shown (it is not ready yet).
        If New StackTrace().GetFrames().Any(Function(s) s.GetMethod().Name = "OnLoad" OrElse s.GetMethod().Name = "OnShown") Then Exit Sub
        For Each f In Application.OpenForms.Cast(Of Form)().ToArray()
            If TypeOf f Is T AndAlso f.Visible AndAlso Not Done Then
                Done = True
                tmr.Stop()
                Application.DoEvents()
                act(CType(f, T))
                ' A dialog the action left open is closed, so the test fails rather than hangs.
                If f.Visible Then f.Close()
                Exit For
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        tmr.Stop()
        tmr.Dispose()
    End Sub
End Class
