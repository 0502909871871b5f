Imports System.Data.SqlClient
Imports System.Reflection

' Shared helpers: rows through the SQL Server stand-in (127.0.0.1, VelraVik), message boxes
' answered and recorded, and access to the forms' controls and handlers by name.
Public Module Ui
    ''' <summary>
    ''' Server goes to the forms as DBPath, while the helpers connect through ConnStr to the same
    ''' database.
    ''' </summary>
    Public Const Server As String = "127.0.0.1"
    Private Const ConnStr As String = "Data Source=127.0.0.1;Initial Catalog=VelraVik;User ID=LORVARENSol08;Password=<SERVICE_LOGIN_PASSWORD>"
    ''' <summary>
    ''' Messages and Answer are shared by every test and by the answerer timer, so tests that change
    ''' Answer must set it back.
    ''' </summary>
    Public Messages As New List(Of String)
    Public Answer As String = "Yes"
    ''' <summary>
    ''' The answerer is created once per process and keeps ticking across tests.
    ''' </summary>
    Private Answerer As Timer

    Public Sub Exec(sql As String, ParamArray values() As Object)
        Using c As New SqlConnection(ConnStr)
            c.Open()
            Using cmd As New SqlCommand(sql, c)
                For i As Integer = 0 To values.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, values(i))
                Next
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Each row becomes one string of trimmed columns joined by "|". Convert.ToString turns DBNull
    ''' into "", so a NULL column shows as empty.
    ''' </summary>
    Public Function Rows(sql As String, ParamArray values() As Object) As List(Of String)
        Dim result As New List(Of String)
        Using c As New SqlConnection(ConnStr)
            c.Open()
            Using cmd As New SqlCommand(sql, c)
                For i As Integer = 0 To values.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, values(i))
                Next
                Using r = cmd.ExecuteReader()
                    While r.Read()
                        Dim f As New List(Of String)
                        For i As Integer = 0 To r.FieldCount - 1
                            f.Add(Convert.ToString(r(i)).Trim())
                        Next
                        result.Add(String.Join("|", f))
                    End While
                End Using
            End Using
        End Using
        Return result
    End Function

    ''' <summary>Answers every message box that opens (Yes, else OK) and records its text.</summary>
    Public Sub StartAnswering()
        Messages.Clear()
        ' A second call only clears Messages, and the timer already running keeps answering.
        If Answerer IsNot Nothing Then Return
        Answerer = New Timer() With {.Interval = 100}
        AddHandler Answerer.Tick, AddressOf AnswerBoxes
        Answerer.Start()
    End Sub

    ''' <summary>
    ''' On each tick, every visible MessageBoxForm has its private msgbox_text recorded (or its
    ''' caption, if that field is absent). Then the button matching Answer with "&amp;" removed is
    ''' clicked, else OK, else the first button; a box with no buttons is closed.
    ''' </summary>
    Private Sub AnswerBoxes(sender As Object, e As EventArgs)
        ' OpenForms is copied with ToList because clicking a button closes the box and would
        ' change the collection during the loop.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.GetType().Name <> "MessageBoxForm" OrElse Not f.Visible Then Continue For
            Dim fld = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            Messages.Add(If(fld IsNot Nothing, CStr(fld.GetValue(f)), f.Text))
            Dim buttons = f.Controls.OfType(Of Button)().ToList()
            Dim b = If(buttons.FirstOrDefault(Function(x) x.Text.Replace("&", "") = Answer),
                       If(buttons.FirstOrDefault(Function(x) x.Text.Replace("&", "") = "OK"), buttons.FirstOrDefault()))
            If b IsNot Nothing Then b.PerformClick() Else f.Close()
        Next
    End Sub

    ''' <summary>
    ''' Runs the message loop for ms (300 by default) in 10 ms steps, so timers, the answerer and
    ''' queued events all run on the test thread.
    ''' </summary>
    Public Sub Pump(Optional ms As Integer = 300)
        Dim until = DateTime.Now.AddMilliseconds(ms)
        Do While DateTime.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>
    ''' "_" plus the name is tried first, the field that backs a VB WithEvents control, then the
    ''' plain name. If neither exists, fld is Nothing and the call throws.
    ''' </summary>
    Public Function Ctl(Of T)(f As Form, name As String) As T
        Dim fld = f.GetType().GetField("_" & name, BindingFlags.NonPublic Or BindingFlags.Instance)
        If fld Is Nothing Then fld = f.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public)
        Return CType(fld.GetValue(f), T)
    End Function

    ''' <summary>
    ''' Takes the first instance method with this name and argument count. Overloads with the same
    ''' count resolve to whichever one is listed first.
    ''' </summary>
    Public Function Invoke(f As Object, method As String, ParamArray args() As Object) As Object
        Dim m = f.GetType().GetMethods(BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).
            First(Function(x) x.Name = method AndAlso x.GetParameters().Length = args.Length)
        Return m.Invoke(f, args)
    End Function

    ''' <summary>
    ''' The reader is replaced by one with fixed default settings and no floor plan.
    ''' </summary>
    Public Sub AddReader(tag As String, unit As String, ctrlType As String)
        Exec("DELETE FROM Reader WHERE ReaderTag = @p0", tag)
        Exec("INSERT INTO Reader (ReaderTag, UnitNo, ControllerType, PINOffset, LockReleaseTime, ATZ_LockRelease, Enable_ATZLR, ATZ_PIN, AntiPassback, InhibitAccess, CardDatabase, CardPIN, DoorSensor, FloorPlan) " &
             "VALUES (@p0, @p1, @p2, '0', '05', '00', '0', '00', '0', '0', '0', '0', '0', '')", tag, unit, ctrlType)
    End Sub
End Module
