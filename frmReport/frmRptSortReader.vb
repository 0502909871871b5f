' Lets the user pick optional ranges of reader tags and unit numbers, builds a SQL SELECT over the
' Reader table from them, and hands that SQL to the owning report viewer. On load the four range
' combo boxes are filled from the Reader table and disabled until their checkbox is ticked. Paired
' change handlers keep each range's start index no greater than its end index. Clicking View
' builds the query into the shared field sQuery, passes it to the owner and closes with OK, while
' Cancel closes without passing anything. DBPath must be set before the form loads, because every
' database object here is pointed at it.
Imports clsDB

Public Class frmRptSortReader

#Region "Variable Declaration"
    Private LOG As New clsLogs.clsLogs
    ''' <summary>
    ''' Must be assigned by the caller before the form is shown, since Load already queries the
    ''' database through it.
    ''' </summary>
    Public DBPath As String
    ''' <summary>
    ''' Filled by RptQueryString and read by the View click right after it, so it only holds a
    ''' usable query once RptQueryString has run.
    ''' </summary>
    Private sQuery As String
    Private FrmTitle As String = "MAIS 2 Client"
#End Region

#Region "Checkbox Selection"
    ''' <summary>
    ''' Keeps start &lt;= end. For example, with the end at index 2, picking start index 5 moves the
    ''' end to 5. That assignment re-enters this handler for the end box, but the indexes are now
    ''' equal, so nothing further changes.
    ''' </summary>
    Private Sub CboRptSortRdr__RdrTag_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboRptSortRdr_RdrTagS.SelectedIndexChanged, cboRptSortRdr_RdrTagE.SelectedIndexChanged
        Dim s As ComboBox = CType(sender, ComboBox)
        If s.Name = CboRptSortRdr_RdrTagS.Name And CboRptSortRdr_RdrTagS.SelectedIndex > cboRptSortRdr_RdrTagE.SelectedIndex Then
            cboRptSortRdr_RdrTagE.SelectedIndex = s.SelectedIndex
        ElseIf s.Name = cboRptSortRdr_RdrTagE.Name And cboRptSortRdr_RdrTagE.SelectedIndex < CboRptSortRdr_RdrTagS.SelectedIndex Then
            CboRptSortRdr_RdrTagS.SelectedIndex = s.SelectedIndex
        End If
    End Sub

    ''' <summary>
    ''' Same start/end rule as the reader tag pair, applied to the unit number combos.
    ''' </summary>
    Private Sub cboRptSortRdr_UnitNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRptSortRdr_UnitNoE.SelectedIndexChanged, cboRptSortRdr_UnitNoS.SelectedIndexChanged
        Dim s As ComboBox = CType(sender, ComboBox)
        If s.Name = cboRptSortRdr_UnitNoS.Name And cboRptSortRdr_UnitNoS.SelectedIndex > cboRptSortRdr_UnitNoE.SelectedIndex Then
            cboRptSortRdr_UnitNoE.SelectedIndex = s.SelectedIndex
        ElseIf s.Name = cboRptSortRdr_UnitNoE.Name And cboRptSortRdr_UnitNoE.SelectedIndex < cboRptSortRdr_UnitNoS.SelectedIndex Then
            cboRptSortRdr_UnitNoS.SelectedIndex = s.SelectedIndex
        End If
    End Sub

    ''' <summary>
    ''' A range pair is editable only while its checkbox is ticked, matching the disabled state set
    ''' in Load.
    ''' </summary>
    Private Sub chkRptSortRdr_RdrTag_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRptSortRdr_RdrTag.CheckedChanged
        CboRptSortRdr_RdrTagS.Enabled = chkRptSortRdr_RdrTag.Checked
        cboRptSortRdr_RdrTagE.Enabled = chkRptSortRdr_RdrTag.Checked
    End Sub

    Private Sub chkRptSortRdr_UnitNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRptSortRdr_UnitNo.CheckedChanged
        cboRptSortRdr_UnitNoS.Enabled = chkRptSortRdr_UnitNo.Checked
        cboRptSortRdr_UnitNoE.Enabled = chkRptSortRdr_UnitNo.Checked
    End Sub

    Private Sub btnRptSortRdr_Cancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRptSortRdr_Cancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
#End Region

#Region "Routines and Functions"
    ''' <summary>
    ''' Example with both boxes ticked, tags A..C and units 1..3: "...FROM Reader WHERE (ReaderTag
    ''' &gt;= 'A' AND ReaderTag &lt;= 'C') AND  (UnitNo &gt;= '1' AND UnitNo &lt;= '3') ORDER BY
    ''' ReaderTag". Bounds are quoted, so the ranges are compared as strings.
    ''' </summary>
    Private Sub RptQueryString()
        Dim sWhere As String
        Dim db As New clsDB.clsDatabase

        sWhere = ""
        db.DBServer = DBPath
        Try
            sQuery = "SELECT ReaderTag, UnitNO, ControllerType, Description, LOckReleaseTime, " & _
                     "ATZ_LockRelease, Enable_ATZLR, ATZ_PIN, Antipassback, CardDatabase, CardPIN, " & _
                     "DoorSensor, EventType, EventDuration, KeypadType, TermSvrTag, AreaIn, AreaOut, " & _
                     "CommType, DoorOpenTime " & _
                     "FROM Reader "
            ' This executes the base SELECT before any filter is appended. A failure only shows a
            ' message, and the string is still built afterwards.
            If Not db.ExecuteSQLCommand(sQuery) Then MsgBox("Unable to retrieve reader info from database.", MsgBoxStyle.Critical, FrmTitle)

            ' WHERE and ORDER BY are appended only when at least one range is ticked; otherwise
            ' sQuery stays the plain base SELECT.
            If chkRptSortRdr_RdrTag.Checked Or chkRptSortRdr_UnitNo.Checked Then
                sQuery &= "WHERE "
                If chkRptSortRdr_RdrTag.Checked Then
                    ' Single quotes in the chosen items are doubled so the values stay inside
                    ' their SQL string literals.
                    sQuery &= "(ReaderTag >= '" & Replace(CStr(CboRptSortRdr_RdrTagS.SelectedItem), "'", "''") & "' AND ReaderTag <= '" & Replace(CStr(cboRptSortRdr_RdrTagE.SelectedItem), "'", "''") & "') "
                End If
                If chkRptSortRdr_UnitNo.Checked Then
                    sWhere = ""
                    ' The connector is added only when the tag clause already follows WHERE, so a
                    ' unit-only filter reads "WHERE  (UnitNo ...".
                    If chkRptSortRdr_RdrTag.Checked Then sWhere = "AND "
                    sQuery &= sWhere & " (UnitNo >= '" & Replace(CStr(cboRptSortRdr_UnitNoS.SelectedItem), "'", "''") & "' AND UnitNo <= '" & Replace(CStr(cboRptSortRdr_UnitNoE.SelectedItem), "'", "''") & "') "
                End If
                sQuery &= "ORDER BY ReaderTag"
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.P3, "frmRptSortReadere - ShowRpt : " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Fills the tag combos first, then the unit combos. Each uses its own query and database
    ''' object.
    ''' </summary>
    Private Sub ShowRdrInfo()
        GetReaderTag()
        GetUnitNo()
    End Sub

    ''' <summary>
    ''' Each row in rsData is a string whose fields are separated by "|". Only the first field is
    ''' kept, trimmed, and the same list feeds both the start and end combo boxes.
    ''' </summary>
    Private Sub GetReaderTag()
        Dim db As clsDB.clsDatabase
        Dim sSQL As String
        Dim rsData As ArrayList
        Dim arrData() As String
        Dim lstItem() As String
        Dim i As Integer

        db = New clsDB.clsDatabase
        db.DBServer = DBPath

        sSQL = "SELECT ReaderTag FROM Reader " & _
               "ORDER BY ReaderTag"
        rsData = New ArrayList
        Try
            ' On failure the combos keep whatever they held before, and the user is told and the
            ' error logged.
            If Not db.ExecuteSQLQuery(sSQL, rsData) Then
                MsgBox("Unable to retrieve reader info from database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ErrorLevel.P3, "frmRptSortReader - GetReaderTag : Failed to retrieve info from Reader table <" & sSQL & ">")
                Exit Sub
            End If

            ' Cleared before refilling, so a repeated load does not duplicate entries.
            CboRptSortRdr_RdrTagS.Items.Clear()
            cboRptSortRdr_RdrTagE.Items.Clear()
            ' With no rows, both combos stay empty with no selection.
            If rsData.Count > 0 Then
                ReDim arrData(rsData.Count - 1)
                For i = 0 To rsData.Count - 1
                    lstItem = Split(rsData(i), "|")
                    arrData(i) = Trim(lstItem(0))
                Next
                CboRptSortRdr_RdrTagS.Items.AddRange(arrData)
                cboRptSortRdr_RdrTagE.Items.AddRange(arrData)

                ' Setting the start to 0 while the end is still -1 fires the change handler (0 >
                ' -1), which also sets the end to 0. The next line then re-asserts that value.
                CboRptSortRdr_RdrTagS.SelectedIndex = 0
                cboRptSortRdr_RdrTagE.SelectedIndex = 0
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.P3, "frmRptSortReader - GetReaderInfo : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same load pattern as GetReaderTag, but for UnitNo values ordered by UnitNo.
    ''' </summary>
    Private Sub GetUnitNo()
        Dim db As clsDB.clsDatabase
        Dim sSQL As String
        Dim rsData As ArrayList
        Dim arrData() As String
        Dim lstItem() As String
        Dim i As Integer

        db = New clsDB.clsDatabase
        db.DBServer = DBPath

        sSQL = "SELECT UnitNo FROM Reader " & _
               "ORDER BY UnitNo"
        rsData = New ArrayList
        Try
            If Not db.ExecuteSQLQuery(sSQL, rsData) Then
                MsgBox("Unable to retrieve reader info from database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ErrorLevel.P3, "frmRptSortReader - GetUnitNo : Failed to retrieve info from Reader table <" & sSQL & ">")
                Exit Sub
            End If

            cboRptSortRdr_UnitNoS.Items.Clear()
            cboRptSortRdr_UnitNoE.Items.Clear()
            If rsData.Count > 0 Then
                ReDim arrData(rsData.Count - 1)
                For i = 0 To rsData.Count - 1
                    lstItem = Split(rsData(i), "|")
                    arrData(i) = Trim(lstItem(0))
                Next
                cboRptSortRdr_UnitNoS.Items.AddRange(arrData)
                cboRptSortRdr_UnitNoE.Items.AddRange(arrData)

                cboRptSortRdr_UnitNoS.SelectedIndex = 0
                cboRptSortRdr_UnitNoE.SelectedIndex = 0
            End If
        Catch ex As Exception
            Dim LOG As New clsLogs.clsLogs
            LOG.WriteErrLog(ErrorLevel.P3, "frmRptSortReader - GetReaderInfo : " & ex.Message)
        End Try
    End Sub
#End Region

#Region "Form Events"
    ''' <summary>
    ''' The combos are disabled before they are filled, because both checkboxes start unticked and
    ''' the range controls must match that state.
    ''' </summary>
    Private Sub frmRptSortReader_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CboRptSortRdr_RdrTagS.Enabled = False
        cboRptSortRdr_RdrTagE.Enabled = False
        cboRptSortRdr_UnitNoS.Enabled = False
        cboRptSortRdr_UnitNoE.Enabled = False
        Me.Text = "Report Sorting : Reader"

        ShowRdrInfo()
    End Sub

    Private Sub btnRptSortRdr_View_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRptSortRdr_View.Click
        ' This is the only place sQuery is built, so the owner always receives a query that
        ' reflects the current checkbox and combo state.
        RptQueryString()

        ' The dialog must be shown with a frmReportViewer as owner. Another owner type makes CType
        ' throw, and no owner makes the cast give Nothing, so setting RptQuery throws.
        CType(Me.Owner, frmReportViewer).RptQuery = sQuery

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
#End Region

End Class
