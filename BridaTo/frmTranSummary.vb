Imports System.IO


''' <summary>
''' Borderless summary pop-up. The caller must set the public fields before showing it, because they
''' are read only once, in Shown.
''' </summary>
Public Class frmTranSummary
    Public CardNo As String
    Public CardType As String
    Public StaffNo As String
    Public StaffName As String
    Public PINCode As String
    Public Car1 As String
    Public Car2 As String
    Public Car3 As String
    Public PhotoTag As String
    Public DBPath As String
    Dim LOG As New clsLogs.clsLogs

    Private Sub ShowSummary()
        txtSumary_CardNo.Text = CardNo
        txtSumary_CardType.Text = CardType
        txtSumary_StfNo.Text = StaffNo
        txtSumary_StfName.Text = StaffName
        txtSumary_1stCar.Text = Car1
        txtSumary_2ndCar.Text = Car2
        txtSumary_3rdCar.Text = Car3
        DisplayPhoto(PhotoTag)
    End Sub

    Private Sub Hide_Show()
        ' Car1, Car2 and Car3 must all be assigned, even to "", before the form is shown. Calling
        ' Trim on Nothing throws here.
        If Car1.Trim <> "" Or Car2.Trim <> "" Or Car3.Trim <> "" Then
            SplitContainer1.Panel1Collapsed = False
            Me.Height = 333 ' dialogHeight
            SplitContainer1.Size = New Size(501, 160)
            pnlTransSum.Size = New Size(412, 332) ' dialogHeight
        Else
            SplitContainer1.Panel1Collapsed = True
            Me.Height = 210 ' dialogHeight
            SplitContainer1.Size = New Size(501, 50)
            pnlTransSum.Size = New Size(412, 217) ' dialogHeight

        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub frmTranSummary_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' shows the car panel only when a car is given
        Hide_Show()
        ShowSummary()
        TopMost = False
    End Sub
    '----------------------------------------------------------------------------------------------------
    ' Procedure   : DisplayPhoto
    ' Purpose     :  
    ' Parameters  : 
    ' Description : Load photo from Photo table based on the photo tag
    '               and display on this form. The photo is stored as BinaryStream in the database
    '               and is read from the db and loaded to a MemoryStream object for display
    '----------------------------------------------------------------------------------------------------
    Private Sub DisplayPhoto(ByVal PhotoTag As String)
        Dim strSQL As String
        Dim objStream As MemoryStream

        Dim mydb As New clsDB.clsDatabase
        mydb.DBServer = DBPath

        Try
            PicSummary_Photo.Image = Nothing

            ' A tag of Nothing also equals "" in VB, so both exit here with no image. Finally
            ' still closes mydb.
            If PhotoTag = "" Then Exit Sub

            'Load photo if available
            objStream = New MemoryStream
            ' Single quotes are doubled so the tag stays inside the SQL literal. For example, A'1
            ' becomes 'A''1'.
            strSQL = "SELECT Photo FROM Photo WHERE PhotoTag = '" & PhotoTag.Replace("'", "''") & "'"

            If mydb.ExecuteSQLImage(strSQL, objStream) = False Then
                MsgBox("Unable to load photo from database!", MsgBoxStyle.Exclamation, "")
                LOG.WriteErrLog(0, "frmTranSummary - LoadPersonnelPhoto : Failed to retrieve info from Photo table <" & strSQL & ">")
            End If

            ' Image.FromStream throws on non-image data. The Catch logs it and the background
            ' image is left unchanged.
            PicSummary_Photo.BackgroundImage = Image.FromStream(objStream)

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmCards - LoadPersonnelPhoto : " & ex.Message)
        Finally
            mydb.Close()
        End Try
    End Sub

    Private Sub btnClose_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


End Class
