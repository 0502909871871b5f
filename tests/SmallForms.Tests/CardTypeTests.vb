''' <summary>Card types (019), as the client's Card Type menu opens them.</summary>
Public Class CardTypeTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Db.Cleanup()
    End Sub

    ''' <summary>
    ''' Number of times the form called RefreshCardTypeColor.
    ''' </summary>
    Private Refreshes As Integer

    Private Function Open() As frmCardType.frmCardType
        Dim f As New frmCardType.frmCardType
        f.DBPath = Db.Server
        ' Audits are written under q15user, so the tests can find them and Cleanup removes them.
        f.User = "q15user"
        f.Card = New ArrayList From {"CRD51", "CRD52", "CRD53"}
        f.RefreshCardTypeColor = Sub() Refreshes += 1
        f.Show()
        Return f
    End Function

    Private Sub SelectType(ByVal f As frmCardType.frmCardType, ByVal tag As String)
        Dim tv = Ctl(Of TreeView)(f, "tvCardType")
        ' Only the children of the first root node are searched. First throws if no node has that
        ' text.
        tv.SelectedNode = tv.Nodes(0).Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = tag)
    End Sub

    Private Sub AddType(ByVal f As frmCardType.frmCardType, ByVal tag As String, ByVal desc As String, ByVal colour As String)
        Ctl(Of ToolStripButton)(f, "tsbtnCardType_Add").PerformClick()
        Ctl(Of TextBox)(f, "txtCardType_Tag").Text = tag
        Ctl(Of TextBox)(f, "txtCardType_Desc").Text = desc
        Ctl(Of ComboBox)(f, "cboCardType_TransColor").Text = colour
        Ctl(Of ToolStripButton)(f, "tsbtnCardType_Save").PerformClick()
    End Sub

    Public Sub New()
        ' Also removes an empty-tag row that a failed EmptyTagIsRefused might have saved.
        Db.Exec("DELETE FROM CardType WHERE CardType LIKE 'Q15%' OR CardType = ''",
                "DELETE FROM AuditTrail WHERE SystemUser = 'q15user'")
        Ui.Reset()
    End Sub

    <Fact>
    Public Sub AddEditDeleteCardTypes()
        Ui.Run(Sub()
                   Dim f = Open()
                   AddType(f, "Q15A", "Quest card A", "Blue")
                   AddType(f, "Q15B", "Quest card B", "Green")
                   SelectType(f, "Q15A")
                   Ctl(Of ToolStripButton)(f, "tsbtnCardType_Edit").PerformClick()
                   Ctl(Of TextBox)(f, "txtCardType_Desc").Text = "Quest card A2"
                   Ctl(Of ComboBox)(f, "cboCardType_TransColor").Text = "Orange"
                   Ctl(Of ToolStripButton)(f, "tsbtnCardType_Save").PerformClick()
                   SelectType(f, "Q15B")
                   Ctl(Of ToolStripButton)(f, "tsbtnCardType_Del").PerformClick()
                   f.Close()
               End Sub)
        Dim rows = Db.Rows("SELECT CardType, Description, TransColor FROM CardType WHERE CardType LIKE 'Q15%'")
        ' Rows returns column arrays, which are joined for the comparison. Q15B is gone, and Q15A
        ' holds its edited values.
        Assert.Equal({"Q15A|Quest card A2|Orange"}, rows.Select(Function(r) String.Join("|", r)).ToArray())
        ' Four actions ran (two adds, one edit, one delete), and exactly three refreshes are
        ' expected.
        Assert.Equal(3, Refreshes)
        Assert.Contains(Ui.Messages, Function(m) m.Contains("has been deleted"))
        Dim audit = Db.Rows("SELECT Description FROM AuditTrail WHERE SystemUser = 'q15user'").Select(Function(r) r(0)).ToList()
        Assert.Contains("Card category <Q15A> added", audit)
        Assert.Contains("Card category <Q15A> editted", audit)
        Assert.Contains("Card category <Q15B> deleted", audit)
    End Sub

    <Fact>
    Public Sub EmptyTagIsRefused()
        Ui.Run(Sub()
                   Dim f = Open()
                   AddType(f, "", "No tag", "Blue")
                   f.Close()
               End Sub)
        Assert.Equal(0, Db.Rows("SELECT CardType FROM CardType WHERE CardType = ''").Count)
        Assert.Contains(Ui.Messages, Function(m) m.Contains("cannot be left empty"))
        ' The refused save must not trigger a colour refresh.
        Assert.Equal(0, Refreshes)
    End Sub

    <Fact>
    Public Sub DeleteAnsweredNoKeepsTypeAndClaimsNothing()
        ' Positional three-column insert, so it depends on CardType's column order.
        Db.Exec("INSERT INTO CardType VALUES ('Q15C', 'Quest card C', 'White')")
        Ui.Run(Sub()
                   Dim f = Open()
                   SelectType(f, "Q15C")
                   ' Queued before the click so the delete confirmation is answered No.
                   Ui.Answers.Enqueue(DialogResult.No)
                   Ctl(Of ToolStripButton)(f, "tsbtnCardType_Del").PerformClick()
                   f.Close()
               End Sub)
        Assert.Equal("Q15C", Db.Value("SELECT CardType FROM CardType WHERE CardType = 'Q15C'"))
        Assert.DoesNotContain(Ui.Messages, Function(m) m.Contains("has been deleted"))
    End Sub

    <Fact>
    Public Sub TypeInUseIsNotDeleted()
        Db.Exec("INSERT INTO CardType VALUES ('Q15D', 'Quest card D', 'White')")
        ' A card of type Q15D makes the type count as in use. Its staff number is never added as a
        ' person.
        Db.AddCard("9915301", "Q15S3", "Q15D", Db.Today(30))
        Try
            Ui.Run(Sub()
                       Dim f = Open()
                       SelectType(f, "Q15D")
                       Ctl(Of ToolStripButton)(f, "tsbtnCardType_Del").PerformClick()
                       f.Close()
                   End Sub)
            Assert.Equal("Q15D", Db.Value("SELECT CardType FROM CardType WHERE CardType = 'Q15D'"))
            Assert.Contains(Ui.Messages, Function(m) m.Contains("being used"))
        Finally
            ' The card is removed here even if an assertion fails. Cleanup's 9915% pattern would
            ' also catch it.
            Db.Exec("DELETE FROM Cards WHERE CardNo = '9915301'")
        End Try
    End Sub

End Class
