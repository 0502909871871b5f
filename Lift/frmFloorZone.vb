''' <summary>
''' Lists the FlrZone table in a grid and lets the user add, edit, delete and report on floor zones,
''' reloading the grid after each of these actions. The caller sets DBPath, User, Lift and arrModule
''' before showing the form: Lift decides at load which of the add, edit and delete buttons are
''' enabled, and arrModule decides whether per-level visitor rows are hidden from the list. Add and
''' edit hand the work to frmFloorZone_Info and write an AuditTrail row only when that dialog
''' returns OK, while delete runs its own DELETE after a confirmation prompt. Each database action
''' opens its own clsDatabase and closes it in a Finally block.
''' </summary>
Public Class frmFloorZone

    Private LOG As New clsLogs.clsLogs()
    ''' <summary>
    ''' Set by the grid load, by cell clicks and by the edit button; the delete button reads the
    ''' current row directly instead of this field.
    ''' </summary>
    Private CurrentSelectedFlrZ As String   'to hold selected floorzone tag for delete/update
    Public DBPath As String            'to hold database path
    Public User As String               'to hold user
    ''' <summary>
    ''' Must be assigned before the form loads, because the load handler calls IndexOf on it to
    ''' enable or disable each of the three edit buttons.
    ''' </summary>
    Public Lift As ArrayList            'to hold lift
    ''' <summary>
    ''' When it contains "Visitor", PopulateFlrZData starts its hidden-row search at the configured
    ''' building floor plus one instead of at 1.
    ''' </summary>
    Public arrModule As New ArrayList
    ''' <summary>
    ''' Caption used by every message box on this form.
    ''' </summary>
    Private FrmTitle As String = "MAIS 2 Client"


    Private Sub tsbtnFlrZone_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnFlrZone_Close.Click
        Me.Close()
    End Sub

    Private Sub tsbtnFlrZone_Report_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnFlrZone_Report.Click
        Dim frm As New frmReport.frmReportViewer

        frm.WhichReport = 20
        frm.DBPath = DBPath

        frm.ShowDialog(Me)
        frm.Dispose()
    End Sub

    Private Sub tsbtnFlrZone_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnFlrZone_Delete.Click

        Dim lsFlrzone As String     'to check flrzone name

        ' With no rows there is no current row to read, so the user is only prompted.
        If dgvFloorzone.RowCount > 0 Then

            lsFlrzone = dgvFloorzone.CurrentRow.Cells.Item(0).Value.ToString

            ' Only tags longer than three characters are tested, so Substring cannot fail; the two
            ' fixed names are matched case-sensitively while the FZ_ prefix is matched in any
            ' case, so "fz_Lobby" is refused too.
            If lsFlrzone.Length > 3 Then
                If lsFlrzone = "AllFloorZone" Or lsFlrzone = "NoFloorZone" Or lsFlrzone.Substring(0, 3).ToUpper = "FZ_" Then
                    MsgBox("Default floor zone cannot be deleted", MsgBoxStyle.Exclamation, FrmTitle)
                    Exit Sub
                End If
            End If

            If MsgBox("Delete floor zone <" + lsFlrzone + "> from the database?", MsgBoxStyle.YesNo, FrmTitle) = MsgBoxResult.No Then
                Exit Sub
            End If

            ' The grid is reloaded even if the delete failed, so it always shows what the table
            ' now holds.
            DeleteFloorZone(lsFlrzone)
            PopulateFlrZData()

        Else
            MsgBox("Please select a floor zone", , FrmTitle)
        End If


    End Sub

    Private Sub DeleteFloorZone(ByVal FloorzoneTag As String)
        Dim lsSQL As String
        Dim db As clsDB.clsDatabase

        ' Single quotes in the tag are doubled, so a tag A'B becomes 'A''B' inside the SQL
        ' literal.
        lsSQL = "DELETE FROM FlrZone WHERE FlrZoneTag = '" + Replace(FloorzoneTag, "'", "''") + "'"

        db = New clsDB.clsDatabase
        db.DBServer = DBPath

        ' A false return shows a message and logs the SQL, while an exception is only logged with
        ' no message; either way Finally closes the connection, including after Exit Sub.
        Try

            'run the command
            If Not db.ExecuteSQLCommand(lsSQL) Then
                MsgBox("Unable to delete floorzone from the database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "frmFloorZone - DeleteFloorZone : Failed to delete info from FlrZone table <" + lsSQL + ">")
                Exit Sub
            End If

            'close the DB connection
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmFloorZone - DeleteFloorZone : " + ex.Message)
        Finally
            db.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Each button is enabled only when its code (LFT31 add, LFT32 edit, LFT33 delete) is present
    ''' in Lift; the grid is then filled.
    ''' </summary>
    Private Sub frmFloorZone_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Add on 20070516 to control button behaviors
        If Lift.IndexOf("LFT31") >= 0 Then
            tsbtnFlrZone_Add.Enabled = True
        Else
            tsbtnFlrZone_Add.Enabled = False
        End If

        If Lift.IndexOf("LFT32") >= 0 Then
            tsbtnFlrZone_Edit.Enabled = True
        Else
            tsbtnFlrZone_Edit.Enabled = False
        End If

        If Lift.IndexOf("LFT33") >= 0 Then
            tsbtnFlrZone_Delete.Enabled = True
        Else
            tsbtnFlrZone_Delete.Enabled = False
        End If

        'end Add on 20070516

        PopulateFlrZData()

    End Sub

    Private Sub PopulateFlrZData()
        Dim lsSQL As String
        Dim ds As DataSet
        Dim dt As DataTable
        Dim db As clsDB.clsDatabase
        Dim i As Integer
        Dim j As Integer
        'add on 20070804 if specific condition exist, floor at which zone has to be altered
        Dim idxFZV As Integer
        Dim CFG As New LORVARENSecureClientConfig
        Dim param As LORVARENSecureClientConfig.LORVARENCliParam
        param = CFG.LoadConfigParam(System.Windows.Forms.Application.StartupPath)
        'end add

        lsSQL = "SELECT FlrZoneTag AS [Floorzone Tag], MonFlrZone AS [Monday Floorzone], TueFlrZone AS [Tuesday Floorzone]," + _
                " WedFlrZone AS [Wednesday Floorzone], ThuFlrZone AS [Thursday Floorzone]," + _
                " FriFlrZone AS [Friday Floorzone], SatFlrZone AS [Saturday Floorzone], SunFlrZone AS [Sunday Floorzone]," + _
                " HolFlrZone AS [Holiday Floorzone] FROM FlrZone"

        ds = New DataSet
        db = New clsDB.clsDatabase
        db.DBServer = DBPath

        ' Worked example: with "Visitor" in arrModule and BuildingFloor 3, idxFZV ends at 4;
        ' without it, idxFZV is 1.
        idxFZV = 0
        If arrModule.IndexOf("Visitor") >= 0 Then
            idxFZV = param.BuildingFloor
        End If
        idxFZV = idxFZV + 1

        Try

            'retrieve the info
            If Not db.ExecuteSQLTable(lsSQL, ds) Then
                MsgBox("Unable to retrieve information from the database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "frmFloorZone - PopulateFlrZData : Failed to delete info from FlrZone table <" + lsSQL + ">")
                Exit Sub
            End If

            dt = ds.Tables(0)
            If dt.Rows.Count > 0 Then
                For i = 0 To dt.Rows.Count - 1
                    For j = 0 To dt.Columns.Count - 1
                        'add for specific case where for each level, different visitor floor
                        If dt.Rows(i).Item(0).ToString.Trim.IndexOf("FZ_VisitorLV" & String.Format("{0:00}", idxFZV)) >= 0 Then
                            ' A row whose tag contains FZ_VisitorLV plus the current two-digit
                            ' number (4 gives "04") is dropped and the number advances to seek the
                            ' next level; since it only advances on a match, several such rows are
                            ' all dropped only when met in ascending order.
                            idxFZV = idxFZV + 1
                            dt.Rows.RemoveAt(i)
                            ' Stepping i back makes the next outer pass visit the row that slid
                            ' into the removed row's place.
                            i = i - 1
                            Exit For
                        End If
                        'end add
                        dt.Rows(i)(j) = Trim(dt.Rows(i)(j))
                    Next
                    ' The For bound was fixed before any removal, so this stops the loop at the
                    ' new last row; e.g. with three rows and row 2 removed, i becomes 1, which
                    ' equals the new count minus one.
                    If i = dt.Rows.Count - 1 Then
                        Exit For
                    End If
                Next

                ' Binds the same table that was filtered and trimmed above, then makes the first
                ' visible cell current so CurrentRow is the first row.
                dgvFloorzone.DataSource = ds.Tables(0)
                dgvFloorzone.CurrentCell = dgvFloorzone.FirstDisplayedCell

                'get current selected floorzonetag
                CurrentSelectedFlrZ = dgvFloorzone.CurrentRow.Cells.Item(0).Value.ToString


            End If
            ' Any exception in this block, including one from an empty bound table, is
            ' logged and reported to the user.
            dt = Nothing

            'close the DB connection
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmFloorZone - PopulateFlrZData : " + ex.Message)
            MsgBox("Unable to retrieve information from the database", MsgBoxStyle.Exclamation, FrmTitle)
        Finally
            db.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Keeps CurrentSelectedFlrZ in step with the row the user clicked.
    ''' </summary>
    Private Sub dgvFloorzone_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvFloorzone.CellClick

        'get current selected floorzonetag
        CurrentSelectedFlrZ = dgvFloorzone.CurrentRow.Cells.Item(0).Value.ToString

    End Sub

    Private Sub tsbtnFlrZone_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnFlrZone_Add.Click
        Dim frm As New frmFloorZone_Info

        frm.DBPath = DBPath
        ' Mode 1 with an empty tag asks frmFloorZone_Info for a new zone rather than an existing
        ' one.
        frm.WhichMode = 1      'add
        frm.FlrZoneTag = ""    'add
        If frm.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            ' Cancelling the dialog writes no audit row, but the grid is still reloaded below.
            AuditTrail("User add new floor zone", "Add Floorzone")
        End If
        frm.Dispose()
        PopulateFlrZData()
    End Sub

    Private Sub tsbtnFlrZone_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnFlrZone_Edit.Click
        Dim frm As frmFloorZone_Info

        Dim lsFlrzone As String     'to check flrzone name

        If dgvFloorzone.RowCount > 0 Then

            lsFlrzone = dgvFloorzone.CurrentRow.Cells.Item(0).Value.ToString

            ' Same default-zone rule as delete. The tag sent to the edit form comes from
            ' CurrentSelectedFlrZ, which is set here from the current row.
            If lsFlrzone.Length > 3 Then
                If lsFlrzone = "AllFloorZone" Or lsFlrzone = "NoFloorZone" Or lsFlrzone.Substring(0, 3).ToUpper = "FZ_" Then
                    MsgBox("Default floor zone cannot be edited", MsgBoxStyle.Exclamation, FrmTitle)
                    Exit Sub
                End If
            End If

            CurrentSelectedFlrZ = lsFlrzone
            frm = New frmFloorZone_Info

            frm.DBPath = DBPath
            frm.WhichMode = 2      'edit
            frm.FlrZoneTag = CurrentSelectedFlrZ
            If frm.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                AuditTrail("User updated floor zone <" + CurrentSelectedFlrZ + ">", "Update Floorzone")
            End If
            frm.Dispose()
            PopulateFlrZData()

        Else
            MsgBox("Please select a floor zone", , FrmTitle)
        End If
    End Sub

    Private Sub AuditTrail(ByVal Msg As String, ByVal Action As String)
        Dim lsDate As String
        Dim lsTime As String
        Dim lsSQL As String
        Dim db As clsDB.clsDatabase
        Dim lsCompName As String

        ' get current date and time
        lsDate = System.DateTime.Now.ToString("yyyyMMdd")
        ' Date as yyyyMMdd and time as HHmm in 24-hour form with no seconds, so 2:05 pm is stored
        ' as 1405.
        lsTime = System.DateTime.Now.ToString("HHmm")
        lsCompName = My.Computer.Name

        lsSQL = "INSERT INTO AuditTrail VALUES ('" + lsDate + "', '" + lsTime + "', '" + Replace(User, "'", "''") + _
                "', '" + Replace(Msg, "'", "''") + "', '" + Replace(lsCompName, "'", "''") + "', '" + "frmFloorZone" + "', '" + Replace(Action, "'", "''") + "')"

        'insert to DB
        db = New clsDB.clsDatabase
        ' The INSERT names no columns, so its seven values (date, time, user, message, computer
        ' name, form name, action) must follow the AuditTrail column order; each free-text value
        ' has its single quotes doubled.
        db.DBServer = DBPath

        ' A false return shows a message and logs the SQL; an exception is only logged, and
        ' Finally closes the connection in every case.
        Try

            'run the command
            If Not db.ExecuteSQLCommand(lsSQL) Then
                MsgBox("Unable to log into audit trail", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "frmFloorZone - AuditTrail : Failed to insert info to AuditTrail table <" + lsSQL + ">")
            End If

            'close the DB connection
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmFloorZone - AuditTrail : " + ex.Message)
        Finally
            db.Close()
        End Try

    End Sub

End Class
