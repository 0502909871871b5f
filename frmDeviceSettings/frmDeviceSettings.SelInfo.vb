' Provides a dialog for picking a staff member and handing the choice back to the owning
' frmDeviceSettings. On load in "S_Staff" mode it fills the grid with every staff number and name
' from the Personnel table. It also loads the staff numbers into the search box's autocomplete
' list. Typing in the box or clicking Search reloads the grid for that exact staff number, and
' Reset clears the box and reloads everyone. Double-clicking a row writes the number and name into
' the owner's StaffNo and StaffName, then closes. The owner's DBPath and LOG are used by every
' query, so the form must be shown with a frmDeviceSettings as its owner.
Imports System
Imports System.Net.Sockets
Imports cLogs.logging
Imports frmReport.frmReport

Public Class frmDeviceSettings_SelInfo

    ''' <summary>
    ''' Set from Owner in Load; CType throws InvalidCastException if the owner is another form type.
    ''' </summary>
    Dim fDevSet As frmDeviceSettings
    ''' <summary>
    ''' Only "S_Staff" is handled; any other value leaves the grid empty and the caption unchanged.
    ''' </summary>
    Public mode As String
    Public Reader As String
    Public CPersonnel As String
    Public CStaff As String
    Public CPosition As String
    Public CDepartment As String

#Region "Class Events"
    Private Sub frmDeviceSettings_SelInfo_Load(ByVal sender As Object, _
                                               ByVal e As System.EventArgs) Handles MyBase.Load
        fDevSet = CType(Me.Owner, frmDeviceSettings)

        Select Case mode
            Case Is = "S_Staff"
                ' The caption doubles as the mode marker that the double-click handler checks
                ' against CPersonnel.
                Me.Text = CPersonnel
                Call LoadPersonnel()
                Call PopulatePersonnel()
        End Select
    End Sub
#End Region

#Region "Load Down List"
    ''' <summary>
    ''' An empty StaffNo lists all staff; otherwise only an exact match is listed, with quotes
    ''' doubled so that O'Neil is sent as 'O''Neil'.
    ''' </summary>
    Private Sub LoadPersonnel(Optional ByVal StaffNo As String = "")
        Dim dsPerson As New DataSet
        Dim dbPerson As New clsDB.clsDatabase
        Dim strPersonSQLQuery As String
        Dim dtPerson As DataTable
        Dim iRow As Integer
        Dim iCol As Integer

        dbPerson.DBServer = fDevSet.DBPath
        Try
            If StaffNo = "" Then
                ' The first column's header is built from CStaff, so "Employee" gives a column
                ' named "Employee No".
                strPersonSQLQuery = "SELECT StaffNo AS [" & CStaff & " No], Name " & _
                                    "FROM Personnel " & _
                                    "ORDER BY Name"
            Else
                strPersonSQLQuery = "SELECT StaffNo AS [" & CStaff & " No], Name " & _
                                    "FROM Personnel " & _
                                    "WHERE StaffNo = '" & StaffNo.Replace("'", "''") & "' " & _
                                    "ORDER BY Name"
            End If
            If dbPerson.ExecuteSQLTable(strPersonSQLQuery, dsPerson) = False Then
                MsgBox("Unable to load personnel from database.")
                fDevSet.LOG.WriteErrLog(0, "frmDeviceSettingns_SelInfo - LoadPersonnel : Failed to retrieve info " & _
                                            "from Personnel table <" & strPersonSQLQuery & ">")
                Exit Sub
            End If
            dtPerson = dsPerson.Tables(0)

            ' The grid is rebound only when rows came back.
            If dtPerson.Rows.Count > 0 Then
                For iRow = 0 To dtPerson.Rows.Count - 1
                    For iCol = 0 To dtPerson.Columns.Count - 1
                        ' Values are trimmed before binding so the numbers and names handed back
                        ' carry no padding. A DBNull becomes an empty string.
                        dtPerson.Rows(iRow)(iCol) = Trim(Convert.ToString(dtPerson.Rows(iRow)(iCol)))
                    Next
                    ' Lets the form process pending UI messages between rows.
                    Application.DoEvents()
                Next
                dgvDevSet_SelInfo_View.DataSource = dsPerson.Tables(0)
            End If

            dtPerson = Nothing
        Catch ex As Exception
            fDevSet.LOG.WriteErrLog(0, "frmDeviceSettings_SelInfo - LoadPersonnel() : " & _
                                        ex.Message)
        Finally
            ' Runs on every path, including the Exit Sub after a failed query, so the connection
            ' is always closed.
            dbPerson.Close()
        End Try
    End Sub

#Region "Populate DropDownList"
    ''' <summary>
    ''' Called once on load; AddRange appends, so another call would add the numbers again.
    ''' </summary>
    Private Sub PopulatePersonnel()
        Dim strSQLQuery As String
        Dim alPerson As New ArrayList
        Dim strPerson() As String
        Dim iCnt As Integer
        Dim dbPerson As New clsDB.clsDatabase
        Dim strTemp() As String

        dbPerson.DBServer = fDevSet.DBPath
        Try
            strSQLQuery = "SELECT StaffNo, Name " & _
                          "FROM Personnel " & _
                          "ORDER BY Name"

            If Not dbPerson.ExecuteSQLQuery(strSQLQuery, alPerson) Then
                MsgBox("Unable to load Personnel from database", MsgBoxStyle.Critical, "")
                fDevSet.LOG.WriteErrLog(0, "frmDeviceSettings_SelInfo - PopulatePersonnel : Failed to retrieve infro " & _
                                            "from Personnel table <" & strSQLQuery & ">")
                Exit Sub
            End If

            If alPerson.Count > 0 Then
                ReDim strPerson(alPerson.Count - 1)
                For iCnt = 0 To alPerson.Count - 1
                    ' Each row arrives as a pipe-delimited string, and field 0 is StaffNo because
                    ' of the SELECT order.
                    strTemp = Split(CStr(alPerson(iCnt)), "|")
                    strPerson(iCnt) = Trim(strTemp(0))
                Next
                txtDevSet_SelInfo_Search.AutoCompleteCustomSource.AddRange(strPerson)
            End If


        Catch ex As Exception
            fDevSet.LOG.WriteErrLog(0, "frmDeviceSettings_SelInfo - PopulatePersonnel : " & _
                                        ex.Message)
        Finally
            dbPerson.Close()
        End Try
    End Sub
#End Region

#End Region

#Region "Selecting Cell"
    Private Sub dgvDevSet_SelInfo_View_CellDoubleClick(ByVal sender As Object, _
                                                       ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
                                                       Handles dgvDevSet_SelInfo_View.CellDoubleClick
        ' Matches the caption set in Load, so a pick is written back only in staff mode.
        Select Case Me.Text
            Case Is = CPersonnel
                ' Cells 0 and 1 are StaffNo and Name in the query's column order; SelectedRows(0)
                ' needs a fully selected row, or it throws.
                fDevSet.StaffNo = CStr(dgvDevSet_SelInfo_View.SelectedRows(0).Cells(0).Value)
                fDevSet.StaffName = CStr(dgvDevSet_SelInfo_View.SelectedRows(0).Cells(1).Value)
        End Select

        ' The form is disposed right after closing, so the owner must read StaffNo and StaffName
        ' from itself, not from this form.
        Me.Close()
        Me.Dispose()
    End Sub
#End Region

#Region "Button Events"
    Private Sub btnDevSet_SelInfo_Close_Click(ByVal sender As System.Object, _
                                              ByVal e As System.EventArgs) Handles btnDevSet_SelInfo_Close.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnDevSet_SelInfo_Search_Click(ByVal sender As Object, _
                                               ByVal e As System.EventArgs) Handles btnDevSet_SelInfo_Search.Click
        Call LoadPersonnel(txtDevSet_SelInfo_Search.Text.Trim)
    End Sub
#End Region

    Private Sub btnDevSet_SelInfo_Reset_Click(ByVal sender As System.Object, _
                                              ByVal e As System.EventArgs) Handles btnDevSet_SelInfo_Reset.Click
        txtDevSet_SelInfo_Search.Clear()
        LoadPersonnel()
    End Sub

#Region "Textbox Events"
    Private Sub txtDevSet_SelInfo_Search_TextChanged(ByVal sender As System.Object, _
                                                     ByVal e As System.EventArgs) Handles txtDevSet_SelInfo_Search.TextChanged
        ' Every keystroke reruns the exact-match query, so a row appears only once the full staff
        ' number has been typed.
        Call LoadPersonnel(txtDevSet_SelInfo_Search.Text.Trim)
    End Sub
#End Region

End Class
