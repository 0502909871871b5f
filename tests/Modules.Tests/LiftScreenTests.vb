' 043 Lift screens as laid out by their .resx: every control a job uses lies inside its container
' and under no other control, up to the form, so a user can see it and click it.
<Collection("Modules")>
Public Class LiftScreenTests

    Private Shared ReadOnly Rights As New ArrayList From {"LFT11", "LFT12", "LFT13", "LFT14", "LFT21", "LFT22", "LFT23"}

    ' What keeps c from the user: "" when it is shown whole and nothing lies over it.
    Private Shared Function Hidden(ByVal c As Control) As String
        Do While c.Parent IsNot Nothing
            Dim p = c.Parent
            If Not c.Visible OrElse c.Width < 8 OrElse c.Height < 8 Then Return c.Name & " not shown"
            If Not p.ClientRectangle.Contains(c.Bounds) Then Return c.Name & " outside " & p.Name
            For i As Integer = 0 To p.Controls.GetChildIndex(c) - 1
                If p.Controls(i).Visible AndAlso p.Controls(i).Bounds.IntersectsWith(c.Bounds) Then Return c.Name & " under " & p.Controls(i).Name
            Next
            c = p
        Loop
        Return ""
    End Function

    Private Shared Sub AssertShown(ByVal frm As Form, ByVal ParamArray names() As String)
        Assert.Equal(New String(names.Length - 1) {}.Select(Function(x) "").ToArray(), names.Select(Function(n) Hidden(Ctl(Of Control)(frm, n))).ToArray())
    End Sub

    Private Shared Function OpenLift(ByVal selTab As Integer) As Lift.frmLift
        Dim frm As New Lift.frmLift With {.DBPath = Server, .QueryCtrlType_MF = " WHERE (ControllerType < 'A%') ",
            .QueryCtrlType_L = " (ControllerType = '04' OR ControllerType = '07' OR ControllerType = '0A') ", .Lift = Rights, .SelTab = selTab}
        frm.arrModule = New ArrayList
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ' Lift access, in edit mode after New: the tag, description, lift and lift-zone lists, Add,
    ' Remove, the access grid and Save; the lists show several rows.
    <Fact>
    Public Sub LiftAccessEditorShown()
        Using mb As New MsgBoxAnswerer(DialogResult.OK), frm = OpenLift(2)
            Press(Ctl(Of Button)(frm, "btnLiftAcc_New"))
            Application.DoEvents()
            AssertShown(frm, "tvLiftAcc", "txtLiftAcc_Tag", "txtLiftAcc_Desc", "lstLiftAcc_Lift", "lstLiftAcc_LZone", "btnLiftAcc_Add",
                        "btnLiftAcc_Rem", "dgvLiftAcc_Info", "tvLiftAcc_FlrSel", "btnLiftAcc_Save", "btnLiftAcc_Cancel")
            For Each n In {"lstLiftAcc_Lift", "lstLiftAcc_LZone"}
                Dim lst = Ctl(Of ListBox)(frm, n)
                Assert.True(lst.ClientSize.Height >= 5 * lst.ItemHeight, n)
            Next
        End Using
    End Sub

    ' Individual floor release: the lift list, the floor list (all 64 floors and "All" in view),
    ' the Secured/Released choice and Send.
    <Fact>
    Public Sub FloorReleaseShown()
        Using mb As New MsgBoxAnswerer(DialogResult.OK), frm = OpenLift(3)
            AssertShown(frm, "clbFlrRel_LiftTag", "clbFlrRel_Floor", "cboFlrRel_Security", "btnFlrRel_Send")
            Dim floors = Ctl(Of CheckedListBox)(frm, "clbFlrRel_Floor")
            Dim last = floors.GetItemRectangle(64)
            Assert.True(last.Bottom <= floors.ClientSize.Height AndAlso last.X + floors.ColumnWidth <= floors.ClientSize.Width, last.ToString())
            Assert.True(Ctl(Of CheckedListBox)(frm, "clbFlrRel_LiftTag").ClientSize.Height >= 5 * floors.ItemHeight)
        End Using
    End Sub

    ' Floor selections: the toolbar and the tag and floors boxes below the list.
    <Fact>
    Public Sub FloorSelectionToolbarShown()
        Using mb As New MsgBoxAnswerer(DialogResult.OK), frm As New Lift.frmFlrSelection With {.DBPath = Server, .Lift = Rights}
            frm.arrModule = New ArrayList
            frm.Show()
            Application.DoEvents()
            AssertShown(frm, "dgvFlrSelection", "tsFlrSelection", "txtFlrSelection_Tag", "txtFlrSelection_Floors")
        End Using
    End Sub
End Class
