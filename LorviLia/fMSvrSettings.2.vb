' Runs the settings form's life cycle: on load it records the startup path, lists serial ports and
' makes sure the config file exists, and when shown it loads the saved settings and snapshots them
' so later edits can be detected. Load always runs before Shown, so CrtAppPath is set before
' SaveInitial uses it. On closing, unsaved edits prompt for confirmation. The search button locks
' the form while databases are retrieved.
Imports System.IO
Imports System.Threading
Imports LorviLia.MPublicVariables
Imports LorviLia.MGeneralFn

Partial Public Class fMSvrSettings
    Inherits System.Windows.Forms.Form

#Region "Form Control"

#Region "Form Controls"

    Private Sub fMSvrSettings_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Both operands of And are evaluated, so IsParamChanged is called even when Updated is
        ' True.
        If IsParamChanged() And Not Updated Then
            If MsgBox("There are changes done in the parameter. Do you want to close the settings without saving?", _
           vbYesNo, "MAIS Server") = MsgBoxResult.Yes Then
                ' Ignore marks a close that discarded the edits, which is distinct from the stored
                ' RsltFormClose result.
                Me.DialogResult = Windows.Forms.DialogResult.Ignore
                e.Cancel = False
            Else
                e.Cancel = True
            End If
        Else
            Me.DialogResult = RsltFormClose
            e.Cancel = False
        End If

        'abort thread
        If Not (IsNothing(ThCardCmd)) Then
            ' The thread is aborted on every close attempt, including one the user has just
            ' cancelled.
            If ThCardCmd.IsAlive Then ThCardCmd.Abort()
        End If

    End Sub

    Private Sub fMSvrSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CrtAppPath = Application.StartupPath
        Call RetrieveAllSerialPort()
        Try
            If Not File.Exists(CrtAppPath & ConfigFileName) Then
                If Not CreateConfigFile(CrtAppPath) Then
                    MsgBox("Server configuration file cannot be created, " + _
                           "MAIS Server will not be able to run properly. " + _
                           "Contact administrator to enable file creation within this folder.", _
                           vbExclamation, "MAIS Server")
                    Call WriteLog(2, "Form Load - Unable to create config file")
                Else 'file created, need to key in info
                    ' Defaults are applied only when the file was newly created, not when it
                    ' already existed.
                    Call SetDefaultValue()
                    MsgBox("Please configure the settings and save it to ensure " + _
                           "that the MAIS Server will be running properly", _
                           vbInformation, "MAIS Server")
                End If
            End If

            ' Cancel is the default close result; if an exception occurs earlier, this line is
            ' skipped.
            RsltFormClose = Windows.Forms.DialogResult.Cancel
        Catch ex As Exception
            Call WriteLog(2, "<fMSvrSettings : MyBase.Load> Error : " & ex.Message)
        End Try

    End Sub

    Private Sub fMSvrSettings_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            Call SetBusControls()
            If LoadConfigSettings() Then
                'copy all the parameters value
                MOldParam = MCurrentParam
                Updated = True
                'making sure that all parameters are not changed
                ParamChanged = New Boolean(40) {}
            End If
            If IsFirstTime Then
                Call SaveInitial(CrtAppPath, False)
                MsgBox("Please configure and update the settings", vbInformation, "MAIS Server")
            End If

        Catch ex As Exception
            Call WriteLog(2, "<fMSvrSettings : MyBase.Shown> Error : " & ex.Message)
        End Try
    End Sub

#End Region

#Region "Search Control"
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        SetControls(False)
        txtMsgDB.Text = SearchDB
        pnlDBSearching.Visible = True
        ' The panel is repainted now because RetrieveDatabases runs on the UI thread and blocks
        ' painting until it returns.
        pnlDBSearching.Refresh()

        Call RetrieveDatabases()

        pnlDBSearching.Visible = False
        SetControls(True)
        Application.DoEvents()

    End Sub

#End Region

#End Region

End Class
