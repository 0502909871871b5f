Imports System.IO

Partial Public Class frmCards
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the personnel detail fields for the staff number in txtPersonnel_StfNo with two
    ''' queries on one connection. Each result row comes back as a single "|"-joined string. An
    ''' exception anywhere, for example an unparsable birth date, skips every later field and the
    ''' address query, is logged, and the connection is still closed.
    ''' </summary>
    Private Sub LoadMiscInfo()

        Dim sStoredPList As New ArrayList
        Dim sSQL As String

        'retrieving Personnel information
        sSQL = "SELECT Personnel.BirthDate as [Date of Birth], " & _
               "Personnel.ICNo as [IC No], " & _
               "Personnel.BusinessNo as [Contact No], " & _
               "Personnel.MobileNo as [Mobile No], " & _
               "Personnel.EmailAddr as [Email Address] " & _
               "FROM Personnel " & _
               "WHERE Personnel.StaffNo = '" & SqlText(txtPersonnel_StfNo.Text) & "'"

        Dim LoadDB As New clsDB.clsDatabase
        LoadDB.DBServer = DBPath
        Try
            ' On failure the user is warned and the fields keep their previous values, but the
            ' address query below still runs.
            If LoadDB.ExecuteSQLQuery(sSQL, sStoredPList) = False Then
                MsgBox("Unable to load additional data from database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "frmCards - LoadMiscInfo : Failed to retrieve info from Personnel table <" & sSQL & ">")
            Else
                If sStoredPList.Count > 0 Then
                    ' Split positions follow the SELECT order: birth date, IC number, business
                    ' number, mobile number and email address.
                    Dim sInfoArr() As String = Split(sStoredPList.Item(0), "|")
                    Dim DTFormat As System.Globalization.DateTimeFormatInfo
                    Dim sDate As String
                    DTFormat = New System.Globalization.CultureInfo("en-US", False).DateTimeFormat
                    ' Birth dates are stored as yyyyMMdd and rebuilt here as MM/dd/yyyy to match
                    ' the en-US format used in the next line. For example, "19850312" becomes
                    ' "03/12/1985", which is 12 March 1985.
                    sDate = Mid(sInfoArr(0), 5, 2) & "/" & Mid(sInfoArr(0), 7, 2) & "/" & Mid(sInfoArr(0), 1, 4)
                    dtpPersonnel_DOB.Value = Convert.ToDateTime(sDate, DTFormat)
                    txtPersonnel_StfICNo.Text = sInfoArr(1)
                    txtPersonnel_StfCon1.Text = sInfoArr(2)
                    txtPersonnel_StfMobile.Text = sInfoArr(3)
                    txtPersonnel_StfEmail.Text = sInfoArr(4)
                End If
            End If

            ' The address is fetched on its own, so the other five split positions above cannot be
            ' shifted by anything inside the address. Only the text before any "|" in the address
            ' is shown.
            sSQL = "SELECT Personnel.Address as [Address] " & _
                    "FROM Personnel " & _
                    "WHERE Personnel.StaffNo = '" & SqlText(txtPersonnel_StfNo.Text) & "'"
            ' The list is cleared so that Item(0) below cannot be the first query's row.
            sStoredPList.Clear()
            If LoadDB.ExecuteSQLQuery(sSQL, sStoredPList) = False Then
                MsgBox("Unable to load address information from database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "frmCards - LoadMiscInfo : Failed to retrieve info from Personnel table <" & sSQL & ">")
            Else
                If sStoredPList.Count > 0 Then
                    Dim sInfoArr() As String = Split(sStoredPList.Item(0), "|")
                    txtPersonnel_StfAdd.Text = sInfoArr(0)
                End If
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmCards - LoadMiscInfo : " & ex.Message)
        Finally
            LoadDB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Snapshots the eleven personnel fields into sPersonnelInfo. txtPersonnel_Changes compares
    ''' these indices against the live controls to set the matching bPersonnelInfoChange flags.
    ''' </summary>
    Private Sub GetCurrentInformation()
        Try
            sPersonnelInfo(0) = txtPersonnel_StfNo.Text
            sPersonnelInfo(1) = txtPersonnel_StfName.Text
            ' Dates are kept as ddMMyyyy strings, which is the same format txtPersonnel_Changes
            ' uses when it compares them.
            sPersonnelInfo(2) = dtpPersonnel_DOB.Value.ToString("ddMMyyyy")    'Changes
            sPersonnelInfo(3) = txtPersonnel_StfICNo.Text
            sPersonnelInfo(4) = txtPersonnel_StfAdd.Text
            sPersonnelInfo(5) = txtPersonnel_StfCon1.Text
            sPersonnelInfo(6) = txtPersonnel_StfMobile.Text
            sPersonnelInfo(7) = txtPersonnel_StfEmail.Text
            sPersonnelInfo(8) = cbbPersonnel_Department.Text
            sPersonnelInfo(9) = cbbPersonnel_Position.Text
            sPersonnelInfo(10) = dtpPersonnel_StfDateJoined.Value.ToString("ddMMyyyy") 'Changes
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmCards - GetCurrentInformation : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The picture box is cleared before anything else, so an empty tag, a failed query or a bad
    ''' image stream all leave it blank. Exit Sub inside the Try still runs the Finally and closes
    ''' the connection.
    ''' </summary>
    Private Sub LoadPersonnelPhoto(ByVal sPhotoTag As String)
        Dim sStoredPhoto As MemoryStream
        Dim sSQL As String

        Dim LoadDB As New clsDB.clsDatabase
        LoadDB.DBServer = DBPath
        Try
            ' Default clear the photo
            picboxPersonnel_StfPhoto.Image = Nothing

            ' If photoTag is empty, skip load photo
            If sPhotoTag = "" Then Exit Sub

            sStoredPhoto = New MemoryStream
            ' The tag is the one SavePersonnelInformation stores on the Personnel row, in the form
            ' "Photo_" followed by the staff number.
            sSQL = "SELECT Photo FROM Photo WHERE PhotoTag = '" & SqlText(sPhotoTag) & "'"
            If LoadDB.ExecuteSQLImage(sSQL, sStoredPhoto) = False Then
                MsgBox("Unable to load photo from database!", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "frmCards - LoadPersonnelPhoto : Failed to retrieve info from Photo table <" & sSQL & ">")
            Else
                picboxPersonnel_StfPhoto.Image = Image.FromStream(sStoredPhoto)
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmCards - LoadPersonnelPhoto : " & ex.Message)
        Finally
            LoadDB.Close()
        End Try

    End Sub

    Public Sub SelDepartment(ByVal Tag As String, ByVal Department As String)
    End Sub

    Public Sub SelPosition(ByVal Tag As String, ByVal Position As String)
    End Sub

    ''' <summary>
    ''' Condition is appended after the joins exactly as given, so the caller supplies any WHERE or
    ''' ORDER BY text, or an empty string for all rows. The inner joins drop any personnel whose
    ''' DeptTag or PostTag has no matching Department or Position row.
    ''' </summary>
    Public Sub PopulatePersonnelGrid(ByVal Condition As String)  'filter
        Dim sStoredPList As New DataSet
        Dim sSQL As String

        ' 02092015 modified name to show department instead of dept no and name instead of staffno
        sSQL = "SELECT Personnel.StaffNo as [" & CStaff & " No]," & _
                " Personnel.Name as [" & CStaff & " Name]," & _
                " Personnel.WorkSchd_Set as [Work Schedule]," & _
               " Personnel.DateJoined as [Date Joined]," & _
               " Department.DeptDesc as [Department]," & _
               " Position.PostDesc as [Position]" & _
               " FROM Personnel INNER JOIN Department ON Personnel.DeptTag = Department.DeptTag" & _
               " INNER JOIN Position ON Personnel.PostTag = Position.PostTag " & Condition

        Dim LoadDB As New clsDB.clsDatabase
        LoadDB.DBServer = DBPath
        Try
            If LoadDB.ExecuteSQLTable(sSQL, sStoredPList) = False Then
                MsgBox("Unable to load data from database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "frmCards - PopulatePersonnelGrid : Failed to retrieve info from Personnel table <" & sSQL & ">")
            Else
                ' The table's rows are rewritten in place before binding, so the grid shows
                ' display values rather than stored ones.
                Dim tbl As DataTable = sStoredPList.Tables(0)
                If tbl.Rows.Count > 0 Then
                    ' aName, aStfNo and aDept are rebuilt as arrays parallel to the grid rows,
                    ' where index i is grid row i. They are left untouched when there are no rows.
                    ReDim aName(tbl.Rows.Count - 1)
                    ReDim aStfNo(tbl.Rows.Count - 1)
                    ReDim aDept(tbl.Rows.Count - 1)

                    For i As Integer = 0 To tbl.Rows.Count - 1 Step 1
                        ' Column indices follow the SELECT order: 0 staff no, 1 name, 2 work
                        ' schedule, 3 date joined, 4 department and 5 position.
                        For j As Integer = 0 To tbl.Columns.Count - 1 Step 1
                            If j = 2 Then  'WORK SCHEDULE
                                ' The stored schedule value is replaced by the name that
                                ' WorkScheduleTag returns for it.
                                tbl.Rows(i)(j) = WorkScheduleTag(tbl.Rows(i)(j)) 'get work schedule name
                            ElseIf j = 3 Then                             'Date Joined
                                ' Converts stored yyyyMMdd to dd/MM/yyyy for display. For example,
                                ' "20150902" becomes "02/09/2015".
                                tbl.Rows(i)(j) = Mid(tbl.Rows(i)(j), 7, 2) & "/" & Mid(tbl.Rows(i)(j), 5, 2) & "/" & Mid(tbl.Rows(i)(j), 1, 4)
                            ElseIf j = 4 Then                            'Dept name
                                tbl.Rows(i)(j) = Trim(tbl.Rows(i)(j))
                                aDept(i) = Trim(tbl.Rows(i)(j))
                            ElseIf j = 5 Then                             'Post
                                tbl.Rows(i)(j) = Trim(tbl.Rows(i)(j))
                            ElseIf j = 0 Then
                                tbl.Rows(i)(j) = Trim(tbl.Rows(i)(j))
                                aStfNo(i) = tbl.Rows(i)(j)
                            ElseIf j = 1 Then
                                tbl.Rows(i)(j) = Trim(tbl.Rows(i)(j))
                                aName(i) = tbl.Rows(i)(j)
                            Else
                                tbl.Rows(i)(j) = Trim(tbl.Rows(i)(j))
                            End If
                        Next j
                    Next i
                    ' The delete button and the autocomplete flag follow whether any personnel
                    ' were found.
                    tsbtnDelStaff.Enabled = True
                    NoAutoComplete = False
                Else
                    tsbtnDelStaff.Enabled = False
                    NoAutoComplete = True
                End If
                tbl = Nothing

                dgvPersonnel_Info.DataSource = sStoredPList.Tables(0)

                ' to resize on the width of the column in the grid
                dgvPersonnel_Info.Columns.Item(0).FillWeight = 15
                dgvPersonnel_Info.Columns.Item(1).FillWeight = 30
                dgvPersonnel_Info.Columns.Item(2).FillWeight = 10
                dgvPersonnel_Info.Columns.Item(3).FillWeight = 7
                dgvPersonnel_Info.Columns.Item(4).FillWeight = 18
                dgvPersonnel_Info.Columns.Item(5).FillWeight = 18

                ' With an empty grid there is no row to select or load, so the method stops here.
                If dgvPersonnel_Info.RowCount = 0 Then
                    Exit Sub
                End If

                ' Validate PersonnelCol with last record
                If PersonnelCol >= dgvPersonnel_Info.RowCount And PersonnelCol <> 0 Then
                    PersonnelCol = dgvPersonnel_Info.RowCount - 1
                End If

                ' The selection uses column 0 and the remembered row. LoadPersonnelInformation is
                ' then called after the current cell has been set.
                dgvPersonnel_Info.CurrentCell = dgvPersonnel_Info(0, PersonnelCol)

                LoadPersonnelInformation()
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmCards - PopulatePersonnelGrid : " & ex.Message)
        Finally
            LoadDB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Inserts or updates the Personnel row depending on fCurrentPersonnelMode, which is "N" for
    ''' new and "E" for edit. It first resolves department and position tags, adding new ones when
    ''' needed. SetPersonnelControl("D"c) runs after either a successful or a failed save, but not
    ''' after an exception.
    ''' </summary>
    Private Sub SavePersonnelInformation()
        'to update personnel information
        Dim sSQL As String
        ' Dates are written as yyyyMMdd, which is the layout LoadMiscInfo and
        ' PopulatePersonnelGrid parse back.
        Dim sDOB As String = dtpPersonnel_DOB.Value.ToString("yyyyMMdd") 'change
        Dim sDateJoined As String = dtpPersonnel_StfDateJoined.Value.ToString("yyyyMMdd") 'change
        Dim sDeptTag As String
        Dim sPostTag As String
        Dim sPhotoTag As String
        Dim strDeptName As String
        Dim strPostName As String
        Dim UpdateDB As New clsDB.clsDatabase

        sSQL = Nothing
        sPhotoTag = Nothing
        UpdateDB.DBServer = DBPath

        Try
            ' With no picture the row stores an empty PhotoTag, and LoadPersonnelPhoto treats that
            ' as meaning there is no photo.
            If picboxPersonnel_StfPhoto.Image Is Nothing Then
                ' no image
                sPhotoTag = ""
            Else
                ' Same tag format that SavePersonnelPhoto uses for the Photo table row.
                sPhotoTag = "Photo_" & Trim(txtPersonnel_StfNo.Text)
            End If

            'get the code(tag) of the department of the personnel
            strDeptName = Trim(cbbPersonnel_Department.Text)
            sDeptTag = Nothing
            ' A department name not in the combo's list is saved as a new department whose tag is
            ' the name itself. Otherwise the tag is read from arrDeptTag at the same index, which
            ' relies on arrDeptTag being parallel to the combo items.
            If cbbPersonnel_Department.Items.IndexOf(Trim(strDeptName)) < 0 Then

                SaveDeptInfo("N", strDeptName, strDeptName)
                sDeptTag = strDeptName
            Else
                sDeptTag = arrDeptTag(cbbPersonnel_Department.Items.IndexOf(strDeptName))
            End If

            'get the code(tag) of the post of the personnel
            strPostName = Trim(cbbPersonnel_Position.Text)
            sPostTag = Nothing
            ' Same rule as the department above, using SavePostInfo and arrPostTag.
            If cbbPersonnel_Position.Items.IndexOf(Trim(strPostName)) < 0 Then
                SavePostInfo("N", strPostName, strPostName)
                sPostTag = strPostName
            Else
                sPostTag = arrPostTag(cbbPersonnel_Position.Items.IndexOf(strPostName))
            End If


            If fCurrentPersonnelMode = "N" Then
                ' The INSERT gives no column list, so the thirteen values must stay in the table's
                ' column order. WorkSchd_Set is SelectedIndex + 1, so the first schedule is stored
                ' as 1 and no selection is stored as 0.
                sSQL = "INSERT INTO Personnel VALUES ('" & SqlText(Trim(txtPersonnel_StfNo.Text)) & "', '" & SqlText(Trim(txtPersonnel_StfName.Text)) & "', '" & _
                    sDOB & "', '" & SqlText(Trim(txtPersonnel_StfICNo.Text)) & "', '" & SqlText(Trim(txtPersonnel_StfAdd.Text)) & "', '" & SqlText(Trim(txtPersonnel_StfCon1.Text)) & "', '" & SqlText(Trim(txtPersonnel_StfMobile.Text)) & "', '" & _
                    SqlText(Trim(txtPersonnel_StfEmail.Text)) & "', '" & SqlText(sDeptTag) & "', '" & SqlText(sPostTag) & "', '" & sDateJoined & "', '" & SqlText(sPhotoTag) & "','" & cboPersonnel_WrkSchd.SelectedIndex + 1 & "')" 'change
            ElseIf fCurrentPersonnelMode = "E" Then
                ' For edit personnel
                sSQL = "UPDATE Personnel SET Name = '" & SqlText(Trim(txtPersonnel_StfName.Text)) & "', BirthDate = '" & _
                    sDOB & "', ICNo = '" & SqlText(Trim(txtPersonnel_StfICNo.Text)) & "', Address = '" & SqlText(Trim(txtPersonnel_StfAdd.Text)) & "', BusinessNo = '" & _
                    SqlText(Trim(txtPersonnel_StfCon1.Text)) & "', MobileNo = '" & SqlText(Trim(txtPersonnel_StfMobile.Text)) & "', EmailAddr = '" & _
                    SqlText(Trim(txtPersonnel_StfEmail.Text)) & "', DeptTag = '" & SqlText(sDeptTag) & "', PostTag = '" & SqlText(sPostTag) & "', DateJoined = '" & _
                    sDateJoined & "', PhotoTag = '" & SqlText(sPhotoTag) & "', WorkSchd_Set = '" & cboPersonnel_WrkSchd.SelectedIndex + 1 & "' WHERE StaffNo = '" & SqlText(Trim(txtPersonnel_StfNo.Text)) & "'" 'change
            End If

            ' Save to DB
            If UpdateDB.ExecuteSQLCommand(sSQL) = False Then
                If fCurrentPersonnelMode = "N" Then
                    ' New Usr
                    MsgBox("Unable to save new personnel information", MsgBoxStyle.Exclamation, FrmTitle)
                    LOG.WriteErrLog(0, "frmCards - SavePersonnelInfomation : Failed to insert info to Personnel table <" & sSQL & ">")
                ElseIf fCurrentPersonnelMode = "E" Then
                    MsgBox("Unable to update personnel information", MsgBoxStyle.Exclamation, FrmTitle)
                    LOG.WriteErrLog(0, "frmCards - SavePersonnelInfomation : Failed to update info to Personnel table <" & sSQL & ">")
                End If
            Else
                If fCurrentPersonnelMode = "N" Then
                    ' New usr
                    MsgBox("New Personnel <" & txtPersonnel_StfName.Text & "> added successfully.", MsgBoxStyle.Information)
                    ' AuditTrail is called with 1,0 after an insert and 1,1 after an update, each
                    ' time with the trimmed staff number.
                    AuditTrail(1, 0, Trim(txtPersonnel_StfNo.Text))
                ElseIf fCurrentPersonnelMode = "E" Then
                    MsgBox("<" & txtPersonnel_StfName.Text & "> updated successfully.", MsgBoxStyle.Information)
                    AuditTrail(1, 1, Trim(txtPersonnel_StfNo.Text))
                End If
                ' The other card pages receive the saved record as one string in the form
                ' "staffno|name|department|position".
                RefreshCardsInfo(3, txtPersonnel_StfNo.Text.Trim() & "|" & txtPersonnel_StfName.Text.Trim() & "|" & cbbPersonnel_Department.Text.Trim() & "|" & cbbPersonnel_Position.Text.Trim)
            End If

            SetPersonnelControl("D"c)
        Catch ex As Exception
            MsgBox("Unable to save personnel information <" & ex.Message & ">", MsgBoxStyle.Exclamation, FrmTitle)
            LOG.WriteErrLog(0, "frmCards - SavePersonnelInformation : " & ex.Message)
        Finally
            UpdateDB.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Replaces the photo stored under "Photo_" plus the staff number. Any existing row is deleted,
    ''' and the current picture is then inserted through a parameterised command.
    ''' </summary>
    Private Sub SavePersonnelPhoto()
        Dim sSQL As String = Nothing
        Dim UpdateDB As New clsDB.clsDatabase
        UpdateDB.DBServer = DBPath

        Try
            ' Check photo before save
            If picboxPersonnel_StfPhoto.Image Is Nothing Then
                MsgBox("No photo inserted!", MsgBoxStyle.Exclamation, FrmTitle)
                Exit Sub
            End If

            Dim sChkSQL As String
            Dim PhotoTag As String = "Photo_" & Trim(txtPersonnel_StfNo.Text)

            sChkSQL = "SELECT PhotoTag FROM Photo WHERE PhotoTag = '" & SqlText(PhotoTag) & "'"
            Dim sarrTemp As New ArrayList
            UpdateDB.ExecuteSQLQuery(sChkSQL, sarrTemp)
            If sarrTemp.Count > 0 Then
                ' The old row is removed first, so each tag has a single Photo row after the
                ' insert.
                sSQL = "DELETE FROM Photo WHERE PhotoTag = '" & SqlText(PhotoTag) & "'"
                UpdateDB.ExecuteSQLCommand(sSQL)
            End If

            sSQL = "INSERT INTO Photo (PhotoTag, Photo) VALUES (@PhotoTag, @Photo)"

            ' Convert Picture to byte
            Dim picArray() As Byte
            Dim memStream As New MemoryStream
            ' The image is copied into a new Bitmap and saved as BMP, so the stored bytes are BMP
            ' whatever format was originally loaded.
            Dim saveImage As New Bitmap(picboxPersonnel_StfPhoto.Image)
            saveImage.Save(memStream, System.Drawing.Imaging.ImageFormat.Bmp)
            saveImage.Dispose()

            ' Save to byte array
            picArray = memStream.GetBuffer()
            memStream.Close()

            If UpdateDB.SavePhotoToDB(sSQL, PhotoTag, picArray) = False Then
                MsgBox("Unable to save personnel photo into database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "frmCards - SavePersonnelPhoto : Failed to insert info to Photo table <" & sSQL & ">")
            End If
        Catch ex As Exception
            MsgBox("Unable to save personnel photo <" & ex.Message & ">", MsgBoxStyle.Exclamation, FrmTitle)
            LOG.WriteErrLog(0, "frmCards - SavePersonnelPhoto : " & ex.Message)
        Finally
            UpdateDB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills ScheduleType with schedule types starting at index 1, so that index i matches a stored
    ''' WorkSchd_Set value and a combo SelectedIndex of i - 1. Index 0 is left empty.
    ''' </summary>
    Private Sub LoadScheduleType()
        Dim sSQL As String = "SELECT Type FROM TimeAttd_Schedule"
        Dim sStoredPList As New ArrayList
        Dim LoadDB As New clsDB.clsDatabase
        LoadDB.DBServer = DBPath

        Try
            ' Resetting to 11 empty slots up front means a failed or empty query leaves no stale
            ' names behind.
            ReDim ScheduleType(10)
            If LoadDB.ExecuteSQLQuery(sSQL, sStoredPList) = False Then
                MsgBox("Unable to load work schedule type", MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(0, "frmCards - LoadScheduleType : Failed to retrieve info to TimeAttd_Schedule table <" & sSQL & ">")
            Else
                If sStoredPList.Count > 0 Then
                    ' The array keeps at least indices 0 to 10. For example, 3 schedules fill
                    ' slots 1 to 3 of 11, while 12 schedules give an array with indices 0 to 12.
                    ReDim ScheduleType(Math.Max(10, sStoredPList.Count))
                    For i As Integer = 0 To sStoredPList.Count - 1
                        Dim sInfoArr() As String = Split(sStoredPList.Item(i), "|")
                        ScheduleType(i + 1) = sInfoArr(0)
                    Next
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmCards - LoadScheduleType : " & ex.Message)
        Finally
            LoadDB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sets the change flag whose index matches the sender's field by comparing the control's value
    ''' with the sPersonnelInfo snapshot. A flag is only ever set to True here, never cleared.
    ''' </summary>
    Private Sub txtPersonnel_Changes(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbbPersonnel_Position.TextChanged, cbbPersonnel_Department.TextChanged
        'to process and log the info in the other page(PERSONNEL) of DEP/CARDS page.
        Try
            ' The match uses the control name, so each Case works for whichever handled control
            ' raises the event.
            Select Case sender.Name
                Case txtPersonnel_StfNo.Name
                    If sPersonnelInfo(0) <> txtPersonnel_StfNo.Text Then bPersonnelInfoChange(0) = True
                Case txtPersonnel_StfName.Name
                    If sPersonnelInfo(1) <> txtPersonnel_StfName.Text Then bPersonnelInfoChange(1) = True
                Case dtpPersonnel_DOB.Name
                    If sPersonnelInfo(2) <> dtpPersonnel_DOB.Value.ToString("ddMMyyyy") Then bPersonnelInfoChange(2) = True 'change
                Case txtPersonnel_StfICNo.Name
                    If sPersonnelInfo(3) <> txtPersonnel_StfICNo.Text Then bPersonnelInfoChange(3) = True
                Case txtPersonnel_StfAdd.Name
                    If sPersonnelInfo(4) <> txtPersonnel_StfAdd.Text Then bPersonnelInfoChange(4) = True
                Case txtPersonnel_StfCon1.Name
                    If sPersonnelInfo(5) <> txtPersonnel_StfCon1.Text Then bPersonnelInfoChange(5) = True
                Case txtPersonnel_StfMobile.Name
                    If sPersonnelInfo(6) <> txtPersonnel_StfMobile.Text Then bPersonnelInfoChange(6) = True
                Case txtPersonnel_StfEmail.Name
                    If sPersonnelInfo(7) <> txtPersonnel_StfEmail.Text Then bPersonnelInfoChange(7) = True
                Case cbbPersonnel_Department.Name
                    If sPersonnelInfo(8) <> cbbPersonnel_Department.Text Then bPersonnelInfoChange(8) = True
                Case cbbPersonnel_Position.Name
                    If sPersonnelInfo(9) <> cbbPersonnel_Position.Text Then bPersonnelInfoChange(9) = True
                Case dtpPersonnel_StfDateJoined.Name
                    If sPersonnelInfo(2) <> dtpPersonnel_DOB.Value.ToString("ddMMyyyy") Then bPersonnelInfoChange(2) = True 'change
            End Select
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmCards - txtPersonnel_Changes : " & ex.Message)
        End Try

    End Sub

    ' doubles single quotes so a value can stand inside a SQL string literal
    Private Function SqlText(ByVal sValue As String) As String
        ' For example, O'Brien becomes O''Brien, which the database reads back as O'Brien.
        Return Replace(sValue, "'", "''")
    End Function

End Class
