Imports System.Reflection

''' <summary>Database rows and form controls for the alarm tests (SQL Server stand-in, VelraVik).</summary>
Friend Module AlarmsTestKit
    Friend Const DB As String = "127.0.0.1"
    ''' <summary>The tests' own rows carry this date, so they never touch real alarms.</summary>
    Friend Const TDate As String = "19990101"
    Friend ReadOnly TDay As New Date(1999, 1, 1)

    Friend Function Query(ByVal sql As String) As List(Of String)
        Dim c As New clsDB.clsDatabase
        c.DBServer = DB
        Dim r As New ArrayList
        Assert.True(c.ExecuteSQLQuery(sql, r), sql)
        c.Close()
        Return r.Cast(Of String).ToList()
    End Function

    Friend Sub Exec(ByVal sql As String)
        Dim c As New clsDB.clsDatabase
        c.DBServer = DB
        Assert.True(c.ExecuteSQLCommand(sql), sql)
        c.Close()
    End Sub

    Friend Sub Clean()
        Exec("DELETE FROM AlarmTriggeredList WHERE SDate = '" & TDate & "'")
        Exec("DELETE FROM AlarmAcknowledgeList WHERE SDate = '" & TDate & "'")
        Exec("DELETE FROM AlarmArchive WHERE SDate = '" & TDate & "'")
    End Sub

    ''' <summary>A designer control (Friend WithEvents property) or a field of a form.</summary>
    Friend Function Ctl(ByVal frm As Object, ByVal name As String) As Object
        Dim p As PropertyInfo = frm.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        If p IsNot Nothing Then Return p.GetValue(frm)
        Return frm.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(frm)
    End Function

    Friend Sub SetField(ByVal frm As Object, ByVal name As String, ByVal value As Object)
        frm.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).SetValue(frm, value)
    End Sub

    Friend Function CallPrivate(ByVal frm As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Return frm.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(frm, args)
    End Function

    ''' <summary>
    ''' Runs act while a UI timer answers every message box with answer and hands each other
    ''' newly opened form to onDialog; returns the texts of the message boxes seen.
    ''' </summary>
    Friend Function WithDialogs(ByVal act As Action, ByVal answer As DialogResult, Optional ByVal onDialog As Action(Of Form) = Nothing) As List(Of String)
        Dim seen As New List(Of String)
        Dim handled As New HashSet(Of Form)
        Dim t As New Timer With {.Interval = 150}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If handled.Contains(f) OrElse Not f.Visible Then Continue For
                                   If f.GetType().Name = "MessageBoxForm" Then
                                       handled.Add(f)
                                       Dim m As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                                       seen.Add(If(m IsNot Nothing, CStr(m.GetValue(f)), f.Text))
                                       f.DialogResult = answer
                                   ElseIf onDialog IsNot Nothing AndAlso f.Modal Then
                                       handled.Add(f)
                                       ' Run after this tick returns, so the next ticks can answer its message boxes.
                                       Dim dlg As Form = f
                                       f.BeginInvoke(Sub() onDialog(dlg))
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            act()
        Finally
            t.Stop()
            t.Dispose()
        End Try
        Return seen
    End Function
End Module
