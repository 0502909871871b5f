Imports System.Drawing

' The jobs of 026 frmCards, opened and driven as the client opens it (PrepareLoadCardSet, then
' Show; buttons pressed, dialogs answered). Rows use tags T14*/cards 914xxx and are removed again.
<Collection("VelraVik")>
Public Class CardsJobsTests
    ''' <summary>
    ''' The host each form here is given as its DBPath.
    ''' </summary>
    Private Const Server As String = "127.0.0.1"

    Private Shared Sub Exec(sql As String)
        CardsTests.Exec(sql)
    End Sub

    ''' <summary>
    ''' Returns the first field of the first row, trimmed, or Nothing when no row comes back; the
    ''' tests assert Nothing to show a row was deleted. The row's text is split on "|", so a value
    ''' that itself holds "|" comes back cut short.
    ''' </summary>
    Private Shared Function Cell(sql As String) As String
        Dim r = CardsTests.Rows(sql)
        Return If(r.Count = 0, Nothing, r(0).ToString.Split("|"c)(0).Trim)
    End Function

    Private Shared Function Ctl(Of T As Control)(f As Form, name As String) As T
        Return CardsTests.Ctl(Of T)(f, name)
    End Function

    ''' <summary>
    ''' DoEvents after the click lets the form handle the messages the click posted before the next
    ''' step reads any control.
    ''' </summary>
    Private Shared Sub Click(f As Form, toolItem As String)
        Item(f, toolItem).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Searches every ToolStrip anywhere in the form, including items nested in drop-down menus;
    ''' First throws InvalidOperationException when no item has the name, so a renamed button fails
    ''' the test right here.
    ''' </summary>
    Private Shared Function Item(f As Form, name As String) As ToolStripItem
        Return AllOf(Of ToolStrip)(f).SelectMany(Function(ts) Items(ts.Items)).First(Function(i) i.Name = name)
    End Function

    ''' <summary>
    ''' Depth-first: each item is yielded before the items of its drop-down, to any depth of
    ''' nesting.
    ''' </summary>
    Private Shared Iterator Function Items(c As ToolStripItemCollection) As IEnumerable(Of ToolStripItem)
        For Each it As ToolStripItem In c
            Yield it
            Dim dd = TryCast(it, ToolStripDropDownItem)
            If dd IsNot Nothing Then
                For Each s In Items(dd.DropDownItems) : Yield s : Next
            End If
        Next
    End Function

    ''' <summary>
    ''' Pre-order walk of the whole control tree, so controls inside panels, tabs and group boxes
    ''' are found too. A control comes before its children, in Controls order; callers that index
    ''' the result, like the user-defined-fields test, depend on that order.
    ''' </summary>
    Private Shared Iterator Function AllOf(Of T As Control)(c As Control) As IEnumerable(Of T)
        For Each k As Control In c.Controls
            If TypeOf k Is T Then Yield DirectCast(k, T)
            For Each s In AllOf(Of T)(k) : Yield s : Next
        Next
    End Function

    ' Two door readers: T14D (unit 141) in T14ACC and T14E (unit 142) in T14ACC2, set 03 each; staff T14S1.
    Private Shared Sub MakeSite()
        ' Begins with Cleanup so rows left behind by an earlier failed run don't collide with the
        ' inserts below.
        Cleanup()
        ' The T14D side comes from CardsTests.MakeDoor; the lines below add the second reader T14E
        ' with controller type 02 and give it its own access tag.
        CardsTests.MakeDoor()
        CardsTests.AddReader("T14E", "142", "02")
        ' T14E is reached only through T14ACC2, so changing a card's access from T14ACC to T14ACC2
        ' moves it from unit 141 to unit 142.
        Exec("INSERT INTO Accessibility (AccTag, DoorTag, SetNo) VALUES ('T14ACC2', 'T14E', '03')")
        Exec("INSERT INTO ReaderTimezone (ReaderTag, SetNo, TZTag) VALUES ('T14E', '03', 'T14TZ')")
        Exec("INSERT INTO Department (DeptTag, DeptDesc) VALUES ('T14DA', 'T14 Dept A')")
        Exec("INSERT INTO Position (PostTag, PostDesc) VALUES ('T14PA', 'T14 Post A')")
        ' T14S1 is given department T14DA and position T14PA, which the filter test reads back as
        ' "T14 Dept A" in the card details.
        Exec("INSERT INTO Personnel (StaffNo, Name, DeptTag, PostTag, PhotoTag, WorkSchd_Set) VALUES ('T14S1', 'T14 Staff One', 'T14DA', 'T14PA', '', '1')")
    End Sub

    ''' <summary>
    ''' Every statement here matches only T14 tags, cards starting with 914 or the T14User audit
    ''' rows, so other data in the database is left alone.
    ''' </summary>
    Private Shared Sub Cleanup()
        CardsTests.Cleanup()
        Exec("DELETE FROM Reader WHERE ReaderTag = 'T14E'")
        Exec("DELETE FROM Accessibility WHERE AccTag = 'T14ACC2'")
        Exec("DELETE FROM ReaderTimezone WHERE ReaderTag = 'T14E'")
        ' LIKE '914%' covers the six-digit test cards but not a padded number such as 0000914019,
        ' which its own test deletes separately.
        Exec("DELETE FROM CP_Card WHERE CardNo LIKE '914%'")
        Exec("DELETE FROM UserDefinedFields WHERE CardNo LIKE '914%'")
        Exec("DELETE FROM Personnel WHERE StaffNo LIKE 'T14%'")
        Exec("DELETE FROM Department WHERE DeptTag LIKE 'T14%'")
        Exec("DELETE FROM Position WHERE PostTag LIKE 'T14%'")
        Exec("DELETE FROM Photo WHERE PhotoTag LIKE 'Photo_T14%'")
        Exec("DELETE FROM AuditTrail WHERE SystemUser = 'T14User'")
    End Sub

    ' As the client's PrepareLoadCardSet, as admin with the Door module (or the modules given).
    Friend Shared Function Open(sent As List(Of String), Optional tab As Integer = 0, Optional cardDigit As String = "0", Optional modules As String() = Nothing) As frmCards.frmCards
        ' Show is non-modal, so Open returns with the form live and the caller drives it; the
        ' caller's Using disposes it.
        Dim f As New frmCards.frmCards
        f.DBPath = Server
        ' Each command string the form passes to SendCmd is appended to the caller's list, which
        ' the tests then compare with expected commands such as "3,141CCD914002".
        f.SendCmd = Sub(s As String) sent.Add(s)
        ' Does nothing: the tests read results from the grid and the database, not through this
        ' callback.
        f.RefreshCardsInfo = Sub(t As Integer, v As String)
                             End Sub
        ' Index of the tab that is in front when the form opens; AddPersonnel passes 2.
        f.SelTab = tab
        f.QueuePrioLow = 1 : f.QueuePrioMed = 3 : f.QueuePrioHigh = 5
        f.User = "T14User"
        f.Card = New ArrayList From {"CRD10", "CRD11", "CRD12", "CRD13", "CRD14", "CRD15", "CRD16", "CRD20", "CRD21", "CRD22", "CRD23", "CRD30", "CRD40", "CRD70"}
        f.MaxReader = 64
        f.CardDigit = cardDigit
        f.QueryCtrlType_L = " (ControllerType = '04' OR ControllerType = '07' OR ControllerType = '0A') "
        f.QueryCtrlType_CP = " (ControllerType = '03' OR ControllerType = '06' OR ControllerType = '09') "
        f.QueryCtrlType_MF = " WHERE (ControllerType < 'A%') "
        f.QueryCtrlType_MFR = " WHERE Reader.ControllerType < 'A%' "
        ' If() coalesces: with modules Nothing the form gets only "Door", while the encoder test
        ' passes {"Door", "IMXcess"}.
        f.arrModule = New ArrayList(If(modules, {"Door"}))
        f.Show()
        ' DoEvents lets the messages queued by Show be handled before the caller touches the
        ' controls.
        Application.DoEvents()
        Return f
    End Function

    ' Selects one card the way a user finds it: Search, by card no.
    Private Shared Sub Find(f As Form, cardNo As String)
        ' Afterwards the grid holds only the matching card and, as the filter test shows, the
        ' detail boxes show that card.
        Click(f, "tsbtnSearch_Cards")
        Ctl(Of RadioButton)(f, "rbtnSrchCardNo_Cards").Checked = True
        Ctl(Of TextBox)(f, "txtSrch_Cards").Text = cardNo
        Ctl(Of Button)(f, "btnSrchOK_Cards").PerformClick()
        Application.DoEvents()
    End Sub

    Private Shared Function GridCards(f As Form) As List(Of String)
        ' Convert.ToString turns a null or DBNull cell into an empty string rather than throwing,
        ' and Trim lets comparisons with "914003" ignore padding.
        Return (From r As DataGridViewRow In Ctl(Of DataGridView)(f, "dgvCards_CardInfo").Rows Select Convert.ToString(r.Cells(0).Value).Trim).ToList
    End Function

    <Fact>
    Public Sub AddPersonnel_WithPhotoDepartmentAndPosition()
        Cleanup()
        Try
            ' The form opens on tab 2, where the department buttons are pressed; tcCards is
            ' switched to 3 and then to 1 before the position and personnel buttons are used.
            Using mb As New MsgBoxAnswerer(), f = Open(New List(Of String), 2)
                Click(f, "tsbtnDepartment_Add")
                Ctl(Of TextBox)(f, "txtDept_DeptID").Text = "T14DN"
                Ctl(Of TextBox)(f, "txtDept_DeptDesc").Text = "T14 Dept N"
                Click(f, "tsbtnDepartment_Save")
                Ctl(Of TabControl)(f, "tcCards").SelectedIndex = 3
                Click(f, "tsbtnPosition_Add")
                Ctl(Of TextBox)(f, "txtPost_PostID").Text = "T14PN"
                Ctl(Of TextBox)(f, "txtPost_PostDesc").Text = "T14 Post N"
                Click(f, "tsbtnPosition_Save")
                Ctl(Of TabControl)(f, "tcCards").SelectedIndex = 1
                Click(f, "tsbtnPersonnel_StfNew")
                Ctl(Of TextBox)(f, "txtPersonnel_StfNo").Text = "T14P1"
                Ctl(Of TextBox)(f, "txtPersonnel_StfName").Text = "T14 Person"
                Dim dept = Ctl(Of ComboBox)(f, "cbbPersonnel_Department"), post = Ctl(Of ComboBox)(f, "cbbPersonnel_Position")
                ' The combos list descriptions, not tags. IndexOf gives -1 when the new entry is
                ' missing, which clears the selection, and the asserts below then fail.
                dept.SelectedIndex = dept.Items.IndexOf("T14 Dept N")
                post.SelectedIndex = post.Items.IndexOf("T14 Post N")
                ' Any image will do: a blank 4x4 bitmap is enough for the save to write a Photo
                ' row tagged Photo_ plus the staff number, checked below as Photo_T14P1.
                Ctl(Of PictureBox)(f, "picboxPersonnel_StfPhoto").Image = New Bitmap(4, 4)
                Click(f, "tsbtnPersonnel_Save")
                ' One message per save; all three must appear in this order and with exactly this
                ' text.
                Assert.Equal({"New Department <T14DN> created successfully.", "New position <T14PN>created successfully.", "New Personnel <T14 Person> added successfully."}, mb.Texts.ToArray())
            End Using
            ' Only the first four fields of the row are compared, each trimmed and joined back
            ' with "|".
            Assert.Equal("T14 Person|T14DN|T14PN|Photo_T14P1", String.Join("|", CardsTests.Rows("SELECT Name, DeptTag, PostTag, PhotoTag FROM Personnel WHERE StaffNo = 'T14P1'")(0).ToString.Split("|"c).Take(4).Select(Function(s) s.Trim)))
            Assert.Equal("T14 Dept N", Cell("SELECT DeptDesc FROM Department WHERE DeptTag = 'T14DN'"))
            Assert.Equal("T14 Post N", Cell("SELECT PostDesc FROM Position WHERE PostTag = 'T14PN'"))
            Assert.Equal("Photo_T14P1", Cell("SELECT PhotoTag FROM Photo WHERE PhotoTag = 'Photo_T14P1'"))
        Finally
            Cleanup()
        End Try
    End Sub

    <Fact>
    Public Sub EditCardAccess_SendsCCDToOldReadersAndCCAToNew()
        ' The expected commands show the card reaching only unit 141 before the edit and only unit
        ' 142 after it.
        MakeSite()
        Try
            CardsTests.AddCardRow("914002")
            Dim sent As New List(Of String)
            Using mb As New MsgBoxAnswerer(), f = Open(sent)
                Find(f, "914002")
                Click(f, "tsbtnCard_Edit")
                Ctl(Of TextBox)(f, "txtCards_DoorAcc").Text = "T14ACC2"
                Click(f, "tsbtnCard_Save")
                Assert.Equal({"Card saved successful! Please remember to send the card to reader"}, mb.Texts.ToArray())
            End Using
            ' Order matters: the delete to unit 141 comes first, then the add and the CAE for 142.
            ' Assert.Equal on arrays fails if any command is extra, missing or out of order.
            Assert.Equal({"3,141CCD914002", "3,142CCA914002123403", "3,142CAE91400203"}, sent.ToArray())
            Assert.Equal("T14ACC2", Cell("SELECT AccTag FROM Cards WHERE CardNo = '914002'"))
            Assert.Equal("1", Cell("SELECT SendBit FROM Cards WHERE CardNo = '914002'"))
        Finally
            Cleanup()
        End Try
    End Sub

    <Fact>
    Public Sub FilterAndSearch_ListOnlyTheMatchingCards()
        MakeSite()
        Try
            CardsTests.AddCardRow("914003")
            CardsTests.AddCardRow("914004")
            Using mb As New MsgBoxAnswerer(), f = Open(New List(Of String))
                ' SelectedItem needs the exact item text; DoEvents lets the grid reload before it
                ' is read.
                Ctl(Of ComboBox)(f, "cboCards_ShowAs").SelectedItem = "Show User Cards"
                Application.DoEvents()
                Assert.Contains("914004", GridCards(f))
                Find(f, "914003")
                ' After Find the grid holds only the searched card, though 914004 was listed a
                ' moment before.
                Assert.Equal({"914003"}, GridCards(f).ToArray())
                Assert.Equal("T14 Staff One", Ctl(Of TextBox)(f, "txtCards_Name").Text)
                Assert.Equal("T14 Dept A", Ctl(Of TextBox)(f, "txtCards_Dept").Text)
                Assert.Empty(mb.Texts)
            End Using
        Finally
            Cleanup()
        End Try
    End Sub

    ' A grid refresh under "Show User Cards" keeps that filter and the card the user selected.
    <Fact>
    Public Sub RefreshUnderShowUserCards_KeepsTheFilterAndTheSelectedCard()
        MakeSite()
        Try
            For Each c In {"914030", "914031", "914032", "914033"} : CardsTests.AddCardRow(c) : Next
            ' 914032 becomes a temporary card with no staff, the one card of the four that "Show
            ' User Cards" must leave out.
            Exec("UPDATE Cards SET CardType = 'TMP', StaffNo = '' WHERE CardNo = '914032'")
            Using mb As New MsgBoxAnswerer(), f = Open(New List(Of String))
                Ctl(Of ComboBox)(f, "cboCards_ShowAs").SelectedItem = "Show User Cards"
                Application.DoEvents()
                Dim grid = Ctl(Of DataGridView)(f, "dgvCards_CardInfo")
                Dim row = GridCards(f).IndexOf("914031")
                ' Setting CurrentCell in code does not raise CellClick, so the handler is invoked
                ' by name with the same row index, loading the card into the detail boxes as a
                ' user's click would.
                grid.CurrentCell = grid.Rows(row).Cells(0)
                CardsTests.Invoke(f, "dgvCards_CardInfo_CellClick", grid, New DataGridViewCellEventArgs(0, row))
                ' Calling the refresh directly checks that it reapplies the filter and keeps
                ' 914031 in the detail box.
                CardsTests.Invoke(f, "RefreshCardGrid")
                Application.DoEvents()
                Assert.DoesNotContain("914032", GridCards(f))
                Assert.Equal("914031", Ctl(Of TextBox)(f, "txtCards_CardNo").Text.Trim)
            End Using
        Finally
            Cleanup()
        End Try
    End Sub

    ' The batch delete's sorting lists a card of a real staff member with the staff name, and a
    ' temporary card with no staff too.
    <Fact>
    Public Sub BatchDeleteSorting_ShowsTheStaffNameOfEachCard()
        MakeSite()
        Try
            CardsTests.AddCardRow("914021")
            CardsTests.AddCardRow("914022")
            ' 914022 has no staff, so the asserts only check that it is listed, not what name it
            ' shows.
            Exec("UPDATE Cards SET CardType = 'TMP', StaffNo = '' WHERE CardNo = '914022'")
            Dim names As New Dictionary(Of String, String)
            ' The two drivers nest. d acts inside frmDelCards' modal loop, and its BtnSorting
            ' click opens frmDelCards_Sort. s presses BtnDone there, and only then does d's code
            ' go on to read the grid.
            Using mb As New MsgBoxAnswerer(), f = Open(New List(Of String)),
                  s As New Driver("frmDelCards_Sort", Sub(ds) Ctl(Of Button)(ds, "BtnDone").PerformClick()),
                  d As New Driver("frmDelCards", Sub(dc)
                                                     Ctl(Of Button)(dc, "BtnSorting").PerformClick()
                                                     For Each r As DataGridViewRow In Ctl(Of DataGridView)(dc, "dgvActualCards_Info").Rows
                                                         ' Column 0 holds the card number and column 2 the
                                                         ' staff name; the keys are stored untrimmed.
                                                         names(Convert.ToString(r.Cells(0).Value)) = Convert.ToString(r.Cells(2).Value)
                                                     Next
                                                     dc.Close()
                                                 End Sub)
                ' The click returns only once frmDelCards has closed, so both Done flags can be
                ' checked straight away.
                Click(f, "tsbtnDelCard_batch")
                Assert.True(d.Done)
                Assert.True(s.Done)
            End Using
            Assert.Equal("T14 Staff One", names("914021"))
            Assert.True(names.ContainsKey("914022"))
        Finally
            Cleanup()
        End Try
    End Sub

    <Fact>
    Public Sub ExtendExpiry_AddsTheMonthsToTheCard()
        MakeSite()
        Try
            CardsTests.AddCardRow("914005")
            ' Worked example: 20300115 plus the 6 months set below gives 20300715, the value
            ' asserted at the end.
            Exec("UPDATE Cards SET Expiry_Date = '20300115' WHERE CardNo = '914005'")
            Using mb As New MsgBoxAnswerer(), f = Open(New List(Of String))
                Find(f, "914005")
                Dim ext = Ctl(Of Button)(f, "BtnExt_Cards")
                ext.Enabled = True ' as after choosing the row with the keys
                ext.PerformClick()
                Ctl(Of NumericUpDown)(f, "nudMonth_Cards").Value = 6
                ' DoEvents lets the save finish before the message texts are read.
                Ctl(Of Button)(f, "btnOK_Cards").PerformClick()
                Application.DoEvents()
                Assert.Equal({"Card saved successful! Please remember to send the card to reader"}, mb.Texts.ToArray())
            End Using
            Assert.Equal("20300715", Cell("SELECT Expiry_Date FROM Cards WHERE CardNo = '914005'"))
        Finally
            Cleanup()
        End Try
    End Sub

    <Fact>
    Public Sub ResetAPB_SendsCAE00ToTheReaders()
        MakeSite()
        Try
            CardsTests.AddCardRow("914006")
            ' SkipAPB is set to 0 first, so the reset starts from a known value.
            Exec("UPDATE Cards SET SkipAPB = '0' WHERE CardNo = '914006'")
            Dim sent As New List(Of String)
            Using mb As New MsgBoxAnswerer(), f = Open(sent)
                Find(f, "914006")
                Ctl(Of Button)(f, "btnCards_ResetSkipAPB").PerformClick()
                Assert.Empty(mb.Texts)
            End Using
            ' StartsWith ignores what follows the 00 after the card number; together the two
            ' asserts cover both readers, 141 and 142.
            Assert.Contains(sent, Function(s) s.StartsWith("3,141CAE91400600"))
            Assert.Contains(sent, Function(s) s.StartsWith("3,142CAE91400600"))
        Finally
            Cleanup()
        End Try
    End Sub

    ' Acts once on the first shown form of the given type while a modal loop runs.
    Private NotInheritable Class Driver
        Implements IDisposable
        ''' <summary>
        ''' A WinForms Timer ticks on the UI thread through the message loop, so it keeps firing
        ''' while a modal dialog runs its own loop, and act can work on that dialog from inside it.
        ''' </summary>
        Private WithEvents tmr As New Timer With {.Interval = 100}
        Private ReadOnly typeName As String, act As Action(Of Form)
        Public Done As Boolean
        Private ReadOnly ready As Func(Of Form, Boolean)
        ''' <summary>
        ''' The timer starts here, so a driver must exist before the click that opens its dialog,
        ''' which the Using statements ensure by creating drivers first.
        ''' </summary>
        Sub New(typeName As String, act As Action(Of Form), Optional ready As Func(Of Form, Boolean) = Nothing)
            Me.typeName = typeName : Me.act = act : Me.ready = ready : tmr.Start()
        End Sub
        Private Sub Tick(sender As Object, e As EventArgs) Handles tmr.Tick
            For Each f As Form In Application.OpenForms
                ' Matching is by simple type name, so the namespace doesn't matter. When ready is
                ' given, the action waits until it returns True.
                If f.GetType().Name = typeName AndAlso f.Visible AndAlso (ready Is Nothing OrElse ready(f)) Then
                    ' The timer is stopped first, so act runs only once even if it enters a loop
                    ' of its own. Done is set before act, so it reads True even when act throws.
                    ' Return leaves the OpenForms loop, which act may have changed by closing
                    ' forms.
                    tmr.Stop() : Done = True : act(f) : Return
                End If
            Next
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
            ' Stopping here keeps a driver whose dialog never appeared from acting on forms in a
            ' later test.
            tmr.Stop() : tmr.Dispose()
        End Sub
    End Class

    Private Shared Sub TypeDelete(d As Form)
        ' Types the confirmation word and presses OK; both frmDelProcess drivers use this as their
        ' action.
        Ctl(Of TextBox)(d, "txtCards_Delete").Text = "delete"
        Ctl(Of Button)(d, "btnCards_OK").PerformClick()
    End Sub

    <Fact>
    Public Sub DeleteCard_AfterTypingDelete_SendsCCDAndRemovesTheRows()
        MakeSite()
        Try
            CardsTests.AddCardRow("914007")
            ' The INSERT has no column list, so it relies on the table's column order; this
            ' location row lets the test check that deleting the card removes it too.
            Exec("INSERT INTO CardLocation VALUES ('914007', '20240101', '0800', 'Unknown')")
            Dim sent As New List(Of String)
            ' Yes answers the staff-assigned question, and TypeDelete handles frmDelProcess when
            ' it opens.
            Using mb As New MsgBoxAnswerer(DialogResult.Yes), f = Open(sent), d As New Driver("frmDelProcess", AddressOf TypeDelete)
                Find(f, "914007")
                Click(f, "tsbtnCard_Del")
                Assert.True(d.Done)
                Assert.Equal({"There is a staff assigned to this card. Do you want to continue?", "Delete successful"}, mb.Texts.ToArray())
            End Using
            Assert.Contains("3,141CCD914007", sent)
            Assert.Contains("3,142CCD914007", sent)
            Assert.Null(Cell("SELECT CardNo FROM Cards WHERE CardNo = '914007'"))
            Assert.Null(Cell("SELECT CardNo FROM CardLocation WHERE CardNo = '914007'"))
        Finally
            Cleanup()
        End Try
    End Sub

    <Fact>
    Public Sub BatchDelete_DeletesTheMovedCardAndSendsCCD()
        MakeSite()
        Try
            CardsTests.AddCardRow("914008")
            CardsTests.AddCardRow("914009")
            CardsTests.AddCardRow("914010")
            Dim sent As New List(Of String)
            Using mb As New MsgBoxAnswerer(DialogResult.Yes), f = Open(sent), p As New Driver("frmDelProcess", AddressOf TypeDelete),
                  d As New Driver("frmDelCards", Sub(dc)
                                                     Dim actual = Ctl(Of DataGridView)(dc, "dgvActualCards_Info")
                                                     ' First throws if 914008 is not listed; making it
                                                     ' the current cell is what the move handler invoked
                                                     ' next acts on.
                                                     actual.CurrentCell = actual.Rows.Cast(Of DataGridViewRow).First(Function(r) Convert.ToString(r.Cells(0).Value).Trim = "914008").Cells(0)
                                                     CardsTests.Invoke(dc, "PicMoveOneToBtm_Click_1", Nothing, EventArgs.Empty)
                                                     Dim moved = Ctl(Of DataGridView)(dc, "dgvRmvCards_Info").Rows.Cast(Of DataGridViewRow).Select(Function(r) Convert.ToString(r.Cells(0).Value).Trim).ToList
                                                     ' BtnDelCards is pressed only when exactly 914008
                                                     ' was moved, so a wrong move deletes nothing and the
                                                     ' asserts below fail.
                                                     If moved.SequenceEqual({"914008"}) Then Ctl(Of Button)(dc, "BtnDelCards").PerformClick()
                                                     ' Closing ends the modal loop, so the Click in the
                                                     ' test body can return.
                                                     dc.Close()
                                                 End Sub)
                Click(f, "tsbtnDelCard_batch")
                Assert.True(d.Done)
                Assert.Equal({"Confirm to delete the cards from database", "Delete successful"}, mb.Texts.ToArray())
            End Using
            Assert.Contains("3,141CCD914008", sent)
            Assert.Contains("3,142CCD914008", sent)
            Assert.Null(Cell("SELECT CardNo FROM Cards WHERE CardNo = '914008'"))
            ' The two cards that were not moved must still be there.
            Assert.Equal("914009", Cell("SELECT CardNo FROM Cards WHERE CardNo = '914009'"))
            Assert.Equal("914010", Cell("SELECT CardNo FROM Cards WHERE CardNo = '914010'"))
        Finally
            Cleanup()
        End Try
    End Sub

    ' The batch delete's Cancel, pressed inside its modal loop after a card is moved to the removal
    ' list, leaves the Cards form enabled, and its Close then closes it.
    <Fact>
    Public Sub BatchDeleteCancel_LeavesTheCardsFormAnswering()
        MakeSite()
        Try
            CardsTests.AddCardRow("914019")
            Using mb As New MsgBoxAnswerer(), f = Open(New List(Of String)),
                  d As New Driver("frmDelCards", Sub(dc)
                                                     Dim actual = Ctl(Of DataGridView)(dc, "dgvActualCards_Info")
                                                     actual.CurrentCell = actual.Rows.Cast(Of DataGridViewRow).First(Function(r) Convert.ToString(r.Cells(0).Value).Trim = "914019").Cells(0)
                                                     CardsTests.Invoke(dc, "PicMoveOneToBtm_Click_1", Nothing, EventArgs.Empty)
                                                     Ctl(Of Button)(dc, "BtnCancel").PerformClick()
                                                 End Sub)
                Click(f, "tsbtnDelCard_batch")
                Assert.True(d.Done)
                ' Cancel must leave the Cards form enabled; pressing Close next shows that it
                ' still responds.
                Assert.True(f.Enabled)
                Click(f, "tsbtnCard_Close")
                Assert.False(f.Visible)
            End Using
            ' Cancel keeps the moved card in the database.
            Assert.Equal("914019", Cell("SELECT CardNo FROM Cards WHERE CardNo = '914019'"))
        Finally
            Cleanup()
        End Try
    End Sub

    ' After the range, the next Create (a single card) still creates it.
    <Fact>
    Public Sub TemporaryCards_ARangeIsCreatedFromAdvancedCards()
        ' Only Cleanup, not MakeSite: creating temporary cards here needs no reader, staff or
        ' access rows.
        Cleanup()
        Try
            Dim afterRange As String() = Nothing
            Using mb As New MsgBoxAnswerer(DialogResult.Yes, DialogResult.OK, DialogResult.Yes), f = Open(New List(Of String)),
                  d As New Driver("frmAdvCards", Sub(a)
                                                      Ctl(Of RadioButton)(a, "rbtnRangeTempCard").Checked = True
                                                      Ctl(Of TextBox)(a, "txtFrm_CardNo").Text = "914101"
                                                      Ctl(Of TextBox)(a, "txtTo_CardNo").Text = "914102"
                                                      Ctl(Of Button)(a, "btnTempCreateCard").PerformClick()
                                                      ' The snapshot is taken between the two Creates, so
                                                      ' the assertion below sees only the range's
                                                      ' messages; the single card is checked through its
                                                      ' row.
                                                      afterRange = mb.Texts.ToArray()
                                                      Ctl(Of TextBox)(a, "txtSingle_CardNo").Text = "914106"
                                                      Ctl(Of Button)(a, "btnTempCreateCard").PerformClick()
                                                      a.Close()
                                                  End Sub)
                ' Advance Card opens frmAdvCards, where d acts while the dialog is shown.
                Click(f, "tsbtnCard_AdvCard")
                Assert.True(d.Done)
                Assert.Equal({"Create temporary card(s)?", "Cards created successfully!"}, afterRange)
            End Using
            Assert.Equal("TMP", Cell("SELECT CardType FROM Cards WHERE CardNo = '914101'"))
            Assert.Equal("TMP", Cell("SELECT CardType FROM Cards WHERE CardNo = '914102'"))
            Assert.Equal("TMP", Cell("SELECT CardType FROM Cards WHERE CardNo = '914106'"))
        Finally
            Cleanup()
        End Try
    End Sub

    <Fact>
    Public Sub AdvancedCards_BatchCreateMakesUserCardsWithTheAccess()
        MakeSite()
        Try
            Using mb As New MsgBoxAnswerer(DialogResult.Yes), f = Open(New List(Of String)),
                  d As New Driver("frmAdvCards", Sub(a)
                                                      ' The batch controls sit on tab 1. The range is
                                                      ' inclusive, so 914201 to 914203 gives the three
                                                      ' rows counted at the end.
                                                      Ctl(Of TabControl)(a, "tabAdvCard").SelectedIndex = 1
                                                      Ctl(Of RadioButton)(a, "RbCreateBatch").Checked = True
                                                      Ctl(Of TextBox)(a, "txtBatch_FrmCard").Text = "914201"
                                                      Ctl(Of TextBox)(a, "txtBatch_ToCard").Text = "914203"
                                                      Ctl(Of TextBox)(a, "txtBatchPIN").Text = "4321"
                                                      ' An expiry one year ahead keeps it after the start
                                                      ' date.
                                                      Ctl(Of DateTimePicker)(a, "ComboExpiry").Value = Now.AddYears(1)
                                                      Dim ct = Ctl(Of ComboBox)(a, "cboCardType")
                                                      ct.SelectedIndex = ct.Items.IndexOf("User Card")
                                                      Ctl(Of TextBox)(a, "txtDoor_Acc").Text = "T14ACC"
                                                      Ctl(Of Button)(a, "BtnPerform").PerformClick()
                                                      a.Close()
                                                  End Sub)
                Click(f, "tsbtnCard_AdvCard")
                Assert.True(d.Done)
                Assert.Equal({"Create card process completed!"}, mb.Texts.ToArray())
            End Using
            Assert.Equal(3, CardsTests.Rows("SELECT CardNo FROM Cards WHERE CardNo IN ('914201', '914202', '914203') AND AccTag = 'T14ACC' AND PIN = '4321' AND CardType = 'USR'").Count)
        Finally
            Cleanup()
        End Try
    End Sub

    <Fact>
    Public Sub UserDefinedFields_AreSavedForTheCard()
        MakeSite()
        Try
            CardsTests.AddCardRow("914011")
            Using mb As New MsgBoxAnswerer(), f = Open(New List(Of String)),
                  d As New Driver("frmUserDefField", Sub(u)
                                                         ' Relies on AllOf's pre-order: the first text box
                                                         ' shows the card number, and the next two take the
                                                         ' first two fields.
                                                         Dim boxes = AllOf(Of TextBox)(u).ToList
                                                         Assert.Equal("914011", boxes(0).Text)
                                                         boxes(1).Text = "Blue" : boxes(2).Text = "Level 3"
                                                         AllOf(Of Button)(u).First(Function(b) b.Text = "Save").PerformClick()
                                                     End Sub)
                Find(f, "914011")
                Item(f, "tsbtnCard_UsrDefFields").Enabled = True ' as once titles are defined
                Click(f, "tsbtnCard_UsrDefFields")
                Assert.True(d.Done)
                Assert.Empty(mb.Texts)
            End Using
            ' UserDefined3 stays empty, hence the trailing "|" after the three filled fields.
            Assert.Equal("914011|Blue|Level 3|", String.Join("|", CardsTests.Rows("SELECT CardNo, UserDefined1, UserDefined2, UserDefined3 FROM UserDefinedFields WHERE CardNo = '914011'")(0).ToString.Split("|"c).Take(4).Select(Function(x) x.Trim)))
        Finally
            Cleanup()
        End Try
    End Sub

    <Fact>
    Public Sub CardNumberOver24Bits_IsRefused()
        MakeSite()
        Try
            ' CardDigit "1" is passed here instead of the default "0".
            Using mb As New MsgBoxAnswerer(), f = Open(New List(Of String), 0, "1")
                Click(f, "tsbtnCard_Add")
                ' 16777216 is 2^24, one more than the largest 24-bit value 16777215, so it is the
                ' smallest number that must be refused.
                Ctl(Of TextBox)(f, "txtCards_CardNo").Text = "16777216"
                Ctl(Of TextBox)(f, "txtCards_StfNo").Text = "T14S1"
                Ctl(Of TextBox)(f, "txtCards_DoorAcc").Text = "T14ACC"
                Ctl(Of TextBox)(f, "txtCards_PIN").Text = "1234"
                Click(f, "tsbtnCard_Save")
                Assert.Equal({"Please enter 24-bit card number."}, mb.Texts.ToArray())
            End Using
            ' Checked in ten-digit padded form, the shape the encoder test shows under CardDigit
            ' "1".
            Assert.Null(Cell("SELECT CardNo FROM Cards WHERE CardNo = '0016777216'"))
        Finally
            Cleanup()
        End Try
    End Sub

    ' With the IMXcess module and encoder 1, Get Card No reads the card in the encoder stand-in:
    ' serial 12345678 is hex 00BC614E, whose low 24 bits give the 10-digit card 0012345678.
    <Fact>
    Public Sub GetCardNoFromEncoder_GivesTheSerialsLow24Bits()
        ' The file is written next to the test assembly and deleted in Finally.
        Dim file = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "EncoderCard.txt")
        MakeSite()
        IO.File.WriteAllText(file, "12345678" & vbLf)
        ' Encoder type 1 is set for the whole system and reset to 0 in Finally, so later tests
        ' find it off.
        Exec("UPDATE SystemInformation SET EncoderType = '1'")
        Try
            Using mb As New MsgBoxAnswerer(), f = Open(New List(Of String), 0, "1", {"Door", "IMXcess"})
                Click(f, "tsbtnCard_Add")
                Ctl(Of Button)(f, "btnCards_GetCardNo").PerformClick()
                Assert.Equal("0012345678", Ctl(Of TextBox)(f, "txtCards_CardNo").Text)
                Assert.Empty(mb.Texts)
            End Using
        Finally
            Exec("UPDATE SystemInformation SET EncoderType = '0'")
            IO.File.Delete(file)
            Cleanup()
        End Try
    End Sub

    <Fact>
    Public Sub NewCardWithoutStaff_AsksForOneAndOpensTheStaffList()
        MakeSite()
        Try
            Using mb As New MsgBoxAnswerer(), f = Open(New List(Of String)),
                  d As New Driver("frmSelect_CardInfo", Sub(s) s.Close())
                Click(f, "tsbtnCard_Add")
                Ctl(Of TextBox)(f, "txtCards_CardNo").Text = "914012"
                Ctl(Of TextBox)(f, "txtCards_DoorAcc").Text = "T14ACC"
                Click(f, "tsbtnCard_Save")
                Assert.True(d.Done)
                Assert.Equal({"Please assign a staff for the card"}, mb.Texts.ToArray())
            End Using
            Assert.Null(Cell("SELECT CardNo FROM Cards WHERE CardNo = '914012'"))
        Finally
            Cleanup()
        End Try
    End Sub

    ' 030 as the client opens it (ButtonUploadRemove), with reader 141 ticked.
    Private Shared Function Run030(sent As List(Of String), upload As Boolean, [option] As Integer, Optional setUp As Action(Of Form) = Nothing) As List(Of String)
        ' Yes answers any confirmation the send raises; the form is disposed when the Using ends.
        Using mb As New MsgBoxAnswerer(DialogResult.Yes), f As New frmDownloadCard.frmDownloadCard
            f.DBPath = Server : f.User = "T14User"
            f.QueuePrioLow = 1 : f.QueuePrioMed = 3 : f.QueuePrioHigh = 5
            f.QueryCtrlType_CP = " (ControllerType = '03' OR ControllerType = '06' OR ControllerType = '09') "
            f.QueryCtrlType_MF = " WHERE (ControllerType < 'A%') "
            f.arrModule = New ArrayList From {"Door"}
            f.SendCmd = Sub(s As String) sent.Add(s)
            f.CardDigit = "0"
            f.Show() : Application.DoEvents()
            ' upload picks Upload or Remove. Callers pass option 0 for all cards, 1 for a range
            ' and 2 for selected cards.
            Ctl(Of RadioButton)(f, If(upload, "rdoDLCard_Upload", "rdoDLCard_Remove")).Checked = True
            Ctl(Of ComboBox)(f, "cboDLCard_Options").SelectedIndex = [option]
            Application.DoEvents()
            Dim rdr = Ctl(Of CheckedListBox)(f, "clbDLCard_Rdr")
            ' Only T14D (unit 141) is ticked here, so the asserts name 141; setUp may tick more,
            ' as the lift test does.
            rdr.SetItemChecked(rdr.Items.IndexOf("T14D"), True)
            ' setUp runs after the options and the reader are chosen and before Send, so it can
            ' fill the fields of the chosen option.
            If setUp IsNot Nothing Then setUp(f)
            Ctl(Of Button)(f, "btnDLCard_Send").PerformClick()
            Application.DoEvents()
            Assert.Empty(mb.Texts)
            Return mb.Texts
        End Using
    End Function

    <Fact>
    Public Sub Upload030_AllCardsSendsCCAandCAEAndSetsSendBit()
        MakeSite()
        Try
            CardsTests.AddCardRow("914014")
            Dim sent As New List(Of String)
            Run030(sent, True, 0)
            Assert.Contains("3,141CCA914014123403", sent)
            Assert.Contains("3,141CAE91401403", sent)
            ' The upload is expected to leave SendBit at 1.
            Assert.Equal("1", Cell("SELECT SendBit FROM Cards WHERE CardNo = '914014'"))
        Finally
            Cleanup()
        End Try
    End Sub

    ' A lift card on its last valid day goes to the lift with its own set, as a door card does.
    <Fact>
    Public Sub Upload030_LiftCardOnItsExpiryDayKeepsItsSet()
        MakeSite()
        Try
            CardsTests.AddReader("T14L", "143", "04")
            Exec("INSERT INTO Accessibility (AccTag, DoorTag, SetNo) VALUES ('T14ACC', 'T14L', '03')")
            Exec("INSERT INTO ReaderTimezone (ReaderTag, SetNo, TZTag) VALUES ('T14L', '03', 'T14TZ')")
            Exec("INSERT INTO LiftAccessibility (LiftAccTag, LiftTag, LiftZoneSetNo, Description) VALUES ('T14LA', 'T14L', '5', '')")
            CardsTests.AddCardRow("914023")
            Dim today = Now.ToString("yyyyMMdd")
            ' The expiry is today's yyyyMMdd, which makes today the card's last valid day.
            Exec("UPDATE Cards SET LiftAccTag = 'T14LA', Expiry_Date = '" & today & "' WHERE CardNo = '914023'")
            Dim sent As New List(Of String)
            Run030(sent, True, 0, Sub(f)
                                      Dim rdr = Ctl(Of CheckedListBox)(f, "clbDLCard_Rdr")
                                      rdr.SetItemChecked(rdr.Items.IndexOf("T14L"), True)
                                  End Sub)
            ' The command carries the expiry as yyMMdd: Substring(2) drops the two century digits
            ' from today's yyyyMMdd.
            Assert.Contains("3,143CCA914023" & today.Substring(2) & "0305", sent)
        Finally
            ' T14L and its lift rows fall outside Cleanup's patterns, so they are removed here.
            Exec("DELETE FROM Reader WHERE ReaderTag = 'T14L'")
            Exec("DELETE FROM ReaderTimezone WHERE ReaderTag = 'T14L'")
            Exec("DELETE FROM LiftAccessibility WHERE LiftAccTag = 'T14LA'")
            Cleanup()
        End Try
    End Sub

    <Fact>
    Public Sub Upload030_SelectedCardsOnly()
        MakeSite()
        Try
            CardsTests.AddCardRow("914015")
            CardsTests.AddCardRow("914016")
            Dim sent As New List(Of String)
            Dim tx = Run030(sent, True, 2, Sub(f)
                                      ' The card number is typed into the combo's text and then
                                      ' added to the selection with btnDLCard_Add.
                                      Ctl(Of ComboBox)(f, "cbbDLCard_Add").Text = "914016"
                                      Ctl(Of Button)(f, "btnDLCard_Add").PerformClick()
                                  End Sub)
            Assert.True(sent.Contains("3,141CCA914016123403"), String.Join(" / ", tx))
            ' 914015 must appear in no command at all.
            Assert.DoesNotContain(sent, Function(s) s.Contains("914015"))
        Finally
            Cleanup()
        End Try
    End Sub

    <Fact>
    Public Sub Remove030_RangeSendsCCDAndClearsSendBit()
        MakeSite()
        Try
            CardsTests.AddCardRow("914017")
            CardsTests.AddCardRow("914018")
            CardsTests.AddCardRow("0000914019")
            ' Both six-digit cards start with SendBit 1, so the change to 0 after the remove can
            ' be seen.
            Exec("UPDATE Cards SET SendBit = '1' WHERE CardNo IN ('914017', '914018')")
            Dim sent As New List(Of String)
            ' The ends, a six-digit card and a ten-digit one, are picked in list order; the card
            ' between them by number goes too.
            Dim tx = Run030(sent, False, 1, Sub(f)
                                       Dim ends = {"914017", "0000914019"}.Select(Function(c) Ctl(Of ComboBox)(f, "cboDLCard_CardFrom").Items.IndexOf(c))
                                       Ctl(Of ComboBox)(f, "cboDLCard_CardFrom").SelectedIndex = ends.Min
                                       Ctl(Of ComboBox)(f, "cboDLCard_CardTo").SelectedIndex = ends.Max
                                   End Sub)
            Assert.True(sent.Contains("3,141CCD914017"), String.Join(" / ", tx))
            Assert.Contains("3,141CCD914018", sent)
            Assert.Contains("3,141CCD0000914019", sent)
            Assert.Equal("0", Cell("SELECT SendBit FROM Cards WHERE CardNo = '914018'"))
        Finally
            ' Cleanup's LIKE '914%' misses this padded number, so it is deleted here.
            Exec("DELETE FROM Cards WHERE CardNo = '0000914019'")
            Cleanup()
        End Try
    End Sub

    <Fact>
    Public Sub Remove030_AllClearsTheReaderWithCCC()
        MakeSite()
        Try
            Dim sent As New List(Of String)
            Run030(sent, False, 0)
            ' Remove with option 0 needs no card row; only a CCC command to unit 141 is checked.
            Assert.Contains(sent, Function(s) s.StartsWith("3,141CCC"))
        Finally
            Cleanup()
        End Try
    End Sub
End Class
