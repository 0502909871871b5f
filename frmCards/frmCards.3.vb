' Sets up a card-management form whose four tabs handle cards, personnel, departments and
' positions. On load, tabs whose permission code is absent from Card are disabled. Captions are
' relabelled with the configurable CPersonnel, CStaff, CDepartment and CPosition terms, and the
' enabled modules in arrModule decide which extra data loads and which buttons show. Switching
' tabs brings that tab's toolstrip forward, expands its detail panel and resets its controls to
' mode "D". Department deletion must pass a confirmation dialog, and editing needs a department
' tag already loaded.
Partial Public Class frmCards
    Inherits System.Windows.Forms.Form

    'Form of Personnel

    Private Sub frmPersonnel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Each tab stays usable only when its code (CRD10 to CRD40) is found in Card.
        If Card.IndexOf("CRD10") < 0 Then
            tbCards.Enabled = False
        End If
        If Card.IndexOf("CRD20") < 0 Then
            tbPersonnel.Enabled = False
        End If
        If Card.IndexOf("CRD30") < 0 Then
            tbDepartment.Enabled = False
        End If
        If Card.IndexOf("CRD40") < 0 Then
            tbPosition.Enabled = False
        End If

        PopulateCardType()
        If SelTab = 0 Then
            ' Tab 0 is already selected on a new form, so selecting it would not raise
            ' SelectedIndexChanged; the handler is called directly so the first tab still gets
            ' initialised.
            tcCards_SelectedIndexChanged(tcCards.Name, e)
        Else
            Me.tcCards.SelectTab(SelTab)
        End If
        Me.PnlExt_Cards.Visible = False

        ' An empty custom term leaves the designer captions unchanged, and the same holds for each
        ' block below.
        If CPersonnel <> "" Then
            Me.tcCards.TabPages("tbPersonnel").Text = CPersonnel
            Me.lblTitle.Text = CPersonnel & " Information"
        End If

        If CStaff <> "" Then
            Me.lblCards_CardStf.Text = CStaff & " No"
            Me.lblCards_Name.Text = CStaff & " Name"

            Me.lblPersonnel_StfNo.Text = CStaff & " No"

            Me.tsbtnPersonnel_StfNew.Text = "New " & CStaff
            Me.tsbtnPersonnel_StfEdit.Text = "Edit " & CStaff
            Me.tsbtnPersonnel_StfDel.Text = "Delete " & CStaff
            Me.tsbtnPersonnel_StfReport.Text = CStaff & " Report"

            Me.rbtnStfNo_Cards.Text = CStaff & " No."
            Me.rbtnSrchName_Cards.Text = CStaff & " Name"

        End If

        If CDepartment <> "" Then

            Me.tcCards.TabPages("tbDepartment").Text = CDepartment

            Me.lblCards_Dept.Text = CDepartment

            Me.lblPersonnel_StfDept.Text = CDepartment

            Me.lblDept_Title.Text = CDepartment & " Information"
            Me.lblDept_DeptID.Text = CDepartment & " Tag"
            Me.lblDept_DeptDesc.Text = CDepartment & " Description"

            Me.tsbtnDepartment_Add.Text = "New " & CDepartment
            Me.tsbtnDepartment_Edit.Text = "Edit " & CDepartment
            Me.tsbtnDepartment_Del.Text = "Delete " & CDepartment
            Me.tsbtnDepartment_Report.Text = CDepartment & " Report"

            Me.rbtnSrchDept_Cards.Text = CDepartment

        End If
        If CPosition <> "" Then
            Me.tcCards.TabPages("tbPosition").Text = CPosition

            Me.lblCards_Position.Text = CPosition

            Me.lblPersonnel_StfPost.Text = CPosition
            Me.lblPost_Title.Text = CPosition & " Information"
            Me.lblPost_PostID.Text = CPosition & " Tag"
            Me.lblPost_Desc.Text = CPosition & " Description"

            Me.tsbtnPosition_Add.Text = "New " & CPosition
            Me.tsbtnPosition_Edit.Text = "Edit " & CPosition
            Me.tsbtnPosition_Del.Text = "Delete " & CPosition
            Me.tsbtnPosition_Report.Text = CPosition & " Report"

        End If

        ' Car-park cards load if any of the three car-park or demo modules is present.
        If arrModule.IndexOf("CarPark") >= 0 Or arrModule.IndexOf("Demo") >= 0 Or arrModule.IndexOf("CarParkLimit") >= 0 Then
            LoadCPCards()
        End If


        ' CarParkLimit is tested first, so if both limit modules are present only the
        ' upload-remove button is hidden.
        If arrModule.IndexOf("CarParkLimit") >= 0 Then
            CardS_Upload_Remove.Visible = False
        ElseIf arrModule.IndexOf("LiftLimit") >= 0 Then
            tsbtnCard_IssueCard.Visible = False
        End If


        ' CardDigit "1" allows 10-character card numbers; any other value, including empty, limits
        ' them to 6.
        If CardDigit = "1" Then
            txtCards_CardNo.MaxLength = 10
        Else
            txtCards_CardNo.MaxLength = 6
        End If

        If arrModule.IndexOf("IMXcess") >= 0 Then
            LoadEncoderType()
        End If

        ' Starts disabled, so the extension button must be enabled elsewhere before use.
        BtnExt_Cards.Enabled = False
    End Sub
    Private Sub tcCards_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tcCards.SelectedIndexChanged
        Try
            ' Each case moves the form's search or edit flag for that tab back to False before its
            ' controls are reset.
            Select Case Me.tcCards.SelectedIndex
                Case 0
                    IsSearchMode = False
                    Me.tsCard.BringToFront()
                    cards = False
                    scCards.Panel2Collapsed = False
                    PopulateCardType()
                    RefreshUsrDefControl()
                    SetControl_Card("D"c)
                    ShowCardGridCategory()
                Case 1
                    Me.tsPersonnel.BringToFront()
                    personnel = False

                    spconPersonnel.Panel2Collapsed = False

                    Me.SetPersonnelControl("D"c)
                    LoadScheduleType()
                    EnableMyKadBtn()

                Case 2
                    Me.tsDepartment.BringToFront()
                    department = False
                    scDepartment.Panel2Collapsed = False
                    SetDepartmentControl("D"c)

                Case 3
                    Me.tsPosition.BringToFront()
                    position = False
                    scPosition.Panel2Collapsed = False
                    SetPositionControl("D"c)

            End Select

            ' Only the page now selected gets CausesValidation set; other pages are left
            ' unchanged.
            Me.tcCards.TabPages(Me.tcCards.SelectedIndex).CausesValidation = True
        Catch ex As Exception
            ' Failures here are shown to the user rather than logged, unlike the edit handler
            ' below.
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub tsbtnDepartment_Del_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles tsbtnDepartment_Del.Click

        Using DelProcess As New frmDelProcess
        DelProcess.GetProcessPart = "Department"


        If DelProcess.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Deletion runs only if the dialog returns OK and reports "Department" as the part to
            ' delete.
            If DelProcess.StartDelPart = "Department" Then DeleteDeptInfo()
        End If
        End Using

    End Sub

    Private Sub tsbtnDepartment_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnDepartment_Edit.Click
        Try
            ' An empty tag box means no department is loaded, so edit mode is refused.
            If Me.txtDept_DeptID.Text = "" Then
                MsgBox("Please select Department Tag to edit.")
            Else
                SetDepartmentControl("E"c)
            End If
        Catch ex As Exception
            ' Errors are written to the general error log instead of being shown to the user.
            LOG.WriteErrLog(ModuleName.General, "frmCards -  tsbtnDepartment_Edit_Click: " & ex.Message)
        End Try
    End Sub

End Class
