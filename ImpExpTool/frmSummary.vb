' Shows a text summary of an import or export run. The caller opens the form and passes its counts
' to DisplaySummary. That method builds one line per count, adds success and failure percentages
' of the file total, and writes the whole block into txtSummary. Any error is written to the log
' rather than raised.
Imports cLogs = clsLogs.clsLogs

Public Class frmSummary

    Private Sub frmSummary_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.CenterToParent()
    End Sub

    ''' <summary>
    ''' DisplayType 1 gives an import title and 2 gives an export title; any other value leaves the
    ''' title blank. The counts are shown as passed in, and nothing checks that the failures and
    ''' successes add up to TotalRecords.
    ''' </summary>
    Public Sub DisplaySummary(ByVal TotalRecords As Integer, ByVal TotalSkip As Integer, ByVal TotalRepeat As Integer, _
                              ByVal PersonnelFail As Integer, ByVal DeptFail As Integer, ByVal PostFail As Integer, _
                              ByVal TotalFail As Integer, ByVal TotalSuccessful As Integer, ByVal DisplayType As Integer)
        Try

            Dim TotalRecordsMsg, TotalSuccesssul, TotalFailMsg, TotalFailMsgPer, TotalSuccesssulPer, DisplayTitle, PersonnelFailMsg As String
            Dim DeptFailMsg, PostFailMsg, TotalSkipMsg, TotalRepeatMsg As String

            TotalRecordsMsg = "Total records in file : " & TotalRecords.ToString
            TotalRepeatMsg = "Total records repeated:" & TotalRepeat.ToString
            TotalSkipMsg = "Total records skip    : " & TotalSkip.ToString

            PersonnelFailMsg = "Total personnel record fail: " & PersonnelFail.ToString
            DeptFailMsg = "Total department record fail: " & DeptFail.ToString
            PostFailMsg = "Total position record fail: " & PostFail.ToString

            TotalFailMsg = "Total records fail    : " & TotalFail.ToString
            TotalSuccesssul = "Total records sucessful : " & TotalSuccessful.ToString

            ' The guard avoids dividing by zero when the file had no records. For example, 37
            ' successes out of 40 gives 92.5, which CInt rounds to even, so the line shows 92%.
            ' Because each percentage is rounded on its own, the two need not sum to 100.
            If TotalRecords > 0 Then
                TotalSuccesssulPer = "Total % successful : " & String.Format("{0:0}", CInt((TotalSuccessful / TotalRecords) * 100)) & "%"
                TotalFailMsgPer = "Total % failed     : " & String.Format("{0:0}", CInt((TotalFail / TotalRecords) * 100)) & "%"
            Else
                TotalSuccesssulPer = "Total % successful : 0%"
                TotalFailMsgPer = "Total % failed     : 0%"
            End If

            ' Starts empty so that an unknown DisplayType still produces a valid, untitled
            ' summary.
            DisplayTitle = ""
            If DisplayType = 1 Then
                DisplayTitle = "Import card record summary"
            ElseIf DisplayType = 2 Then
                DisplayTitle = "Export card record summary"
            End If

            ' The title is followed by one blank line and the percentage lines by two, setting
            ' them apart from the raw counts.
            Me.txtSummary.Text = DisplayTitle & vbCrLf & vbCrLf & TotalRecordsMsg & vbCrLf & _
                TotalSkipMsg & vbCrLf & TotalRepeatMsg & vbCrLf & PersonnelFailMsg & vbCrLf & DeptFailMsg & vbCrLf & PostFailMsg & vbCrLf & _
                TotalFailMsg & vbCrLf & TotalSuccesssul & vbCrLf & vbCrLf & vbCrLf & TotalSuccesssulPer & vbCrLf & TotalFailMsgPer

            ' Focus moves to Done so the keyboard can close the form, and DoEvents lets the new
            ' text paint before control returns to the caller.
            btnDone.Focus()
            Application.DoEvents()

        Catch ex As Exception
            Dim objLogging As New cLogs
            objLogging.WriteErrLog(0, "frmSummary - DisplaySummary : " & ex.Message)
        End Try
    End Sub

    Private Sub btnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDone.Click
        ' Closing only hides the summary; it does not affect the counts held by the caller.
        Me.Close()
    End Sub
End Class
