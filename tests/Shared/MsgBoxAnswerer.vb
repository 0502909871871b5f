Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' Test helper: answers the message boxes that the code under test shows (Mono's MessageBoxForm),
''' in the order given (then OK), and records each box's text. Link it into a test project with
''' &lt;Compile Include="..\Shared\MsgBoxAnswerer.vb" /&gt;; it works while a message loop runs,
''' which a message box's own modal loop does.
''' </summary>
Public NotInheritable Class MsgBoxAnswerer
    Implements IDisposable

    Public ReadOnly Texts As New List(Of String)
    Private ReadOnly answers As New Queue(Of DialogResult)
    Private WithEvents tmr As New Timer With {.Interval = 50}

    Public Sub New(ParamArray answers As DialogResult())
        For Each a In answers
            Me.answers.Enqueue(a)
        Next
        tmr.Start()
    End Sub

    Private Sub tmr_Tick(sender As Object, e As EventArgs) Handles tmr.Tick
        For Each f As Form In Application.OpenForms
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                Texts.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                f.DialogResult = If(answers.Count > 0, answers.Dequeue(), DialogResult.OK)
                Exit For
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        tmr.Stop()
        tmr.Dispose()
    End Sub
End Class
