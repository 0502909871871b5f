' Lets an operator pick a card and see its last recorded location, holder, photo and time, then
' open a report or hand the location to a map. The form's Load handler points the shared database
' object at DBPath and fills the card list. Searching runs the CardLocation query and fills the
' text boxes and photo. Showing the map reads the date and time back from those boxes to look up a
' device tag, then passes the area and device tag to the Area delegate.
Imports System.IO
Imports clsDB
Imports clsLogs
Imports frmReport

Public Class frmCardLocation

    Private SQL As New clsDatabase
    Private LOG As New clsLogs.clsLogs
    Public DBPath As String

    ''' <summary>
    ''' Callback that receives an area tag and a device tag; the caller assigns Area before the map
    ''' button is used.
    ''' </summary>
    Public Delegate Sub AreaDelegate(ByVal AreaTag As String, ByVal DevTag As String)
    Public Area As AreaDelegate
    Private FrmTitle As String = "MAIS 2 Client"
    ''' <summary>
    ''' A value of "1" allows 10-digit card numbers in the combo box; any other value allows 6.
    ''' </summary>
    Public CardDigit As String

    Private Sub btnCardLocTrace_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCardLocTrace_Search.Click
        LoadCardLocation()
    End Sub

    Private Sub btnCardLocTrace_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCardLocTrace_Close.Click
        ' Close ends the form and Dispose then releases its controls and resources.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnCardLocTrace_Report_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCardLocTrace_Report.Click
        Dim R As New frmReportViewer
        ' DBServer holds DBPath from the Load handler, so the report reads the same database as
        ' this form.
        R.DBPath = SQL.DBServer
        R.WhichReport = frmReport.eReports.CardLocation
        R.ShowDialog(Me)
        R.Dispose()
    End Sub

    Private Sub btnCardLocTrace_ShowMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCardLocTrace_ShowMap.Click
        ' The date and time boxes hold the dd/mm/yyyy and hh:mm:ss text written by
        ' LoadCardLocation, so a search must run first for this lookup to match.
        Dim DevTag As String = GetDevTag(txtCardLocTrace_Date.Text, txtCardLocTrace_Time.Text, txtCardLocTrace_CardNo.Text)
        Area(txtCardLocTrace_Area.Text, DevTag)
    End Sub

    Private Function GetDevTag(ByVal sDate As String, ByVal sTime As String, ByVal sCardNo As String) As String
        Dim DevTag As String = ""
        ' Character positions 7-10, 4-5 and 1-2 turn dd/mm/yyyy into yyyymmdd, the reverse of
        ' GetFormatDate.
        Dim DBDate As String = Mid(sDate, 7, 4) & Mid(sDate, 4, 2) & Mid(sDate, 1, 2)
        ' Only hours and minutes are kept, so 08:15:42 becomes 0815 and the seconds play no part
        ' in the match.
        Dim DBTime As String = Mid(sTime, 1, 2) & Mid(sTime, 4, 2)
        Dim sSQLStmt As String = "SELECT DISTINCT DevTag FROM TransRecord WHERE " & _
                                 "TransDate = '" & DBDate & "' AND " & _
                                 "TransTime = '" & DBTime & "' AND " & _
                                 "TransData = '" & Replace(sCardNo, "'", "''") & "'"

        Dim Data As New ArrayList
        If SQL.ExecuteSQLQuery(sSQLStmt, Data) = False Then
            MsgBox("Unable to retrieve device tag from database", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, FrmTitle)
            LOG.WriteErrLog(0, "frmCardLocation - GetDevTag : Failed to retrieve info from TransRecord table <" & sSQLStmt & ">")
        Else
            If Data.Count > 0 Then
                ' Each row arrives as one string with columns joined by "|"; when several devices
                ' match, the last row returned is used.
                Dim TempArr() As String = Split(Data(Data.Count - 1), "|")
                DevTag = TempArr(0)
            End If
        End If

        ' An empty string comes back when the query fails or finds no matching row.
        Return DevTag
    End Function

    Private Sub LoadCardNo()
        Try
            Dim Data As ArrayList
            Dim sSQLStmt As String = "SELECT CardNo FROM Cards ORDER BY CardNo"
            Data = New ArrayList

            If SQL.ExecuteSQLQuery(sSQLStmt, Data) = False Then
                MsgBox("Unable to load cards from database.", MsgBoxStyle.OkOnly)
                LOG.WriteErrLog(0, "frmCardLocation - LoadCardNo : Failed to retrieve info from Cards table <" & sSQLStmt & ">")
                Exit Sub
            End If

            If Data.Count > 0 Then
                Dim Cards(Data.Count - 1) As String
                Dim i As Integer

                For i = 0 To Data.Count - 1
                    Dim TempArr() As String = Split(Data(i), "|")
                    ' Only the first column, trimmed, becomes the list item.
                    Cards(i) = TempArr(0).Trim
                Next
                cboCardLocTrace_CardNo.Items.AddRange(Cards)
                If cboCardLocTrace_CardNo.Items.Count > 0 Then
                    ' Selecting the first card means a search works without the user choosing one.
                    cboCardLocTrace_CardNo.SelectedIndex = 0
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmCardLocation - ShowCardNo : " & ex.Message)
        End Try
    End Sub

    Private Sub LoadCardLocation()
        Try
            Dim Data As ArrayList
            Dim TempArr() As String
            Dim sSQLStmt As String

            sSQLStmt = "SELECT CardLocation.CardNo, Cards.StaffNo, Personnel.Name, " & _
                       "CardLocation.AreaTag, CardLocation.SDate, CardLocation.STime " & _
                       "FROM CardLocation INNER JOIN Cards ON CardLocation.CardNo = Cards.CardNo " & _
                       "INNER JOIN Personnel ON Cards.StaffNo = Personnel.StaffNo " & _
                       "WHERE CardLocation.CardNo = '" & Replace(cboCardLocTrace_CardNo.Text.Trim, "'", "''") & "'"
            Data = New ArrayList

            If SQL.ExecuteSQLQuery(sSQLStmt, Data) = False Then
                MsgBox("Unable to load card location from database.", MsgBoxStyle.OkOnly)
                LOG.WriteErrLog(0, "frmCardLocation - CardLocation : Failed to retrieve info from CardLocation table <" & sSQLStmt & ">")
                Exit Sub
            End If

            If Data.Count > 0 Then
                ' Only the first returned row is shown; columns follow the SELECT order: card,
                ' staff number, name, area, date, time.
                TempArr = Split(Data(0), "|")
                txtCardLocTrace_CardNo.Text = TempArr(0)
                txtCardLocTrace_StaffNo.Text = TempArr(1)
                txtCardLocTrace_StaffName.Text = TempArr(2)
                txtCardLocTrace_Area.Text = TempArr(3)
                txtCardLocTrace_Date.Text = GetFormatDate(TempArr(4))
                txtCardLocTrace_Time.Text = GetFormatTime(TempArr(5))
                ' The photo is looked up by staff number, column 1 of the row.
                LoadPhoto(TempArr(1))
            Else
                ' With no location row every field reads "Unknown" and the photo box goes back to
                ' its initial image.
                txtCardLocTrace_CardNo.Text = "Unknown"
                txtCardLocTrace_StaffNo.Text = "Unknown"
                txtCardLocTrace_StaffName.Text = "Unknown"
                txtCardLocTrace_Area.Text = "Unknown"
                txtCardLocTrace_Date.Text = "Unknown"
                txtCardLocTrace_Time.Text = "Unknown"
                Me.picCardLocTrace_Photo.Image = Me.picCardLocTrace_Photo.InitialImage
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmCardLocation - LoadCardLocation : " & ex.Message)
        End Try
    End Sub

    Private Function GetFormatDate(ByVal DBDate As String) As String
        ' Turns a yyyymmdd value into dd/mm/yyyy by taking characters 7-8, 5-6 and 1-4.
        Return Mid(DBDate, 7, 2) & "/" & Mid(DBDate, 5, 2) & "/" & Mid(DBDate, 1, 4)
    End Function

    Private Function GetFormatTime(ByVal DBTime As String) As String
        ' Turns hhmmss into hh:mm:ss; a shorter value leaves the missing parts empty, since Mid
        ' returns "" past the end.
        Return Mid(DBTime, 1, 2) & ":" & Mid(DBTime, 3, 2) & ":" & Mid(DBTime, 5, 2)
    End Function

    Private Sub LoadPhoto(ByVal StaffNo As String)
        Try
            Dim Photo As New MemoryStream
            Dim sSQLStmt As String = "SELECT Photo.Photo " & _
                                     "FROM Personnel " & _
                                     "INNER JOIN Photo ON Personnel.PhotoTag = Photo.PhotoTag " & _
                                     "WHERE Personnel.StaffNo = '" & Replace(StaffNo, "'", "''") & "'"

            If SQL.ExecuteSQLImage(sSQLStmt, Photo) = False Then
                MsgBox("Unable to load photo from database.", MsgBoxStyle.OkOnly)
                LOG.WriteErrLog(0, "frmCardLocation - LoadPhoto : Failed to retrieve info from Personnel table <" & sSQLStmt & ">")
                Exit Sub
            End If

            If Photo Is Nothing Then
                Me.picCardLocTrace_Photo.Image = Me.picCardLocTrace_Photo.InitialImage
            Else
                ' Image data that cannot be decoded makes FromStream throw, which the Catch below
                ' logs without a message box.
                Me.picCardLocTrace_Photo.Image = Image.FromStream(Photo)
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmCardLocation - LoadPhoto : " & ex.Message)
        End Try
    End Sub

    Private Sub frmCardLocation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The server must be set before LoadCardNo runs, because that method queries through this
        ' same object.
        SQL.DBServer = DBPath
        LoadCardNo()
        If CardDigit = "1" Then
            cboCardLocTrace_CardNo.MaxLength = 10
        Else
            cboCardLocTrace_CardNo.MaxLength = 6
        End If
    End Sub

    Private Sub txtBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboCardLocTrace_CardNo.KeyPress
        ' Digits are accepted and control keys such as Backspace keep their default handling, so
        ' only other printable characters are blocked.
        If IsNumeric(e.KeyChar) Then
            e.Handled = False
        Else
            If Char.IsControl(e.KeyChar) = False Then
                e.Handled = True
            End If
        End If
    End Sub

End Class
