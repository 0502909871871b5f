''' <summary>
''' The part 004's clsDatabase against the SQL Server stand-in.
''' One class, so that its tests run one after another.
''' </summary>
Public Class ClsDatabaseTests
    <Fact>
    Public Sub CommandCreatesInsertsUpdatesAndDeletes()
        ' NewDb prepares the database and login once, then returns a clsDatabase aimed at the
        ' server.
        Dim db As clsDB.clsDatabase = NewDb()
        Recreate("StandInT_Cmd", "Tag nvarchar(10) NOT NULL PRIMARY KEY, Qty int")
        Assert.True(db.ExecuteSQLCommand("INSERT INTO StandInT_Cmd VALUES ('A', 1)"))
        Assert.True(db.ExecuteSQLCommand("INSERT INTO StandInT_Cmd VALUES ('B', 2)"))
        Assert.True(db.ExecuteSQLCommand("UPDATE StandInT_Cmd SET Qty = Qty + 10 WHERE Tag = 'B'"))
        Assert.True(db.ExecuteSQLCommand("DELETE FROM StandInT_Cmd WHERE Tag = 'A'"))
        Dim rows As New ArrayList
        Assert.True(db.ExecuteSQLQuery("SELECT Tag, Qty FROM StandInT_Cmd", rows))
        ' Each row comes back as its fields, each followed by a bar; B's Qty is 2 plus 10.
        Assert.Equal(New String() {"B|12|"}, rows.Cast(Of String).ToArray())
    End Sub

    <Fact>
    Public Sub CommandErrorReturnsFalse()
        Dim db As clsDB.clsDatabase = NewDb()
        Recreate("StandInT_Err", "Tag nvarchar(10) NOT NULL PRIMARY KEY")
        Assert.True(db.ExecuteSQLCommand("INSERT INTO StandInT_Err VALUES ('A')"))
        ' A duplicate key makes the command fail, which ExecuteSQLCommand reports as False instead
        ' of throwing.
        Assert.False(db.ExecuteSQLCommand("INSERT INTO StandInT_Err VALUES ('A')"))
    End Sub

    <Fact>
    Public Sub QueryJoinsColumnsWithBars()
        Dim db As clsDB.clsDatabase = NewDb()
        Recreate("StandInT_Query", "Tag nvarchar(10), Descr nvarchar(20)")
        Assert.True(db.ExecuteSQLCommand("INSERT INTO StandInT_Query VALUES ('A', N'first'), (NULL, 'second'), ('C', 'third')"))
        Dim rows As New ArrayList
        Assert.True(db.ExecuteSQLQuery("SELECT Tag, Descr FROM StandInT_Query ORDER BY Descr", rows))
        ' Rows are ordered by Descr, and the NULL Tag comes back as a single space.
        Assert.Equal(New String() {"A|first|", " |second|", "C|third|"}, rows.Cast(Of String).ToArray())
        ' 037's form: EXCEPT leaves out the tags of the second list.
        Dim tags As New ArrayList
        ' EXCEPT drops C, the tag of 'third', and IS NOT NULL drops the NULL row, leaving only A.
        Assert.True(db.ExecuteSQLQuery("SELECT Tag FROM StandInT_Query WHERE Tag IS NOT NULL EXCEPT (SELECT Tag FROM StandInT_Query WHERE Descr = N'third')", tags))
        Assert.Equal(New String() {"A|"}, tags.Cast(Of String).ToArray())
    End Sub

    <Fact>
    Public Sub PhotoSavedIsReadBackByteForByte()
        Dim db As clsDB.clsDatabase = NewDb()
        Recreate("StandInT_Photo", "PhotoTag nvarchar(25) NOT NULL, Photo image")
        ' A VB array bound is the last index, so this array holds 20001 bytes; seed 3 makes them
        ' the same on each run.
        Dim bytes(20000) As Byte
        Dim rnd As New Random(3)
        rnd.NextBytes(bytes)
        Assert.True(db.SavePhotoToDB("INSERT INTO StandInT_Photo (PhotoTag, Photo) VALUES (@PhotoTag, @Photo)", "Face1", bytes))
        Dim image As MemoryStream = Nothing
        Assert.True(db.ExecuteSQLImage("SELECT Photo FROM StandInT_Photo WHERE PhotoTag = 'Face1'", image))
        ' Equal compares element by element, so a single altered or missing byte fails the test.
        Assert.Equal(bytes, image.ToArray())
    End Sub

    <Fact>
    Public Sub BulkCopyLoadsEveryRow()
        Dim db As clsDB.clsDatabase = NewDb()
        Recreate("StandInT_Bulk", "CardNo nvarchar(12) NOT NULL, Qty int, Seen datetime")
        Dim t As New DataTable
        t.Columns.Add("CardNo", GetType(String))
        t.Columns.Add("Qty", GetType(Integer))
        t.Columns.Add("Seen", GetType(DateTime))
        For i As Integer = 1 To 300
            ' Row 300 has a NULL Qty, so COUNT(*) is 300, COUNT(Qty) is 299 and SUM(Qty) covers 1
            ' to 299, which is 299*300/2 = 44850.
            t.Rows.Add("C" & i, If(i = 300, CObj(DBNull.Value), i), New DateTime(2022, 1, 1).AddMinutes(i))
        Next
        Assert.True(db.ExecuteSQLBulkCopy(t, "StandInT_Bulk"))
        Dim rows As New ArrayList
        ' A fresh instance reads the rows back, so the count does not rest on any state the
        ' copying instance kept.
        Assert.True(NewDb().ExecuteSQLQuery("SELECT COUNT(*), SUM(Qty), COUNT(Qty) FROM StandInT_Bulk", rows))
        Assert.Equal("300|44850|299|", rows(0))
    End Sub

    <Fact>
    Public Sub ConnectionCheckPassesForTheServiceLogin()
        Assert.True(NewDb().CheckDBConnection())
    End Sub

    <Fact>
    Public Sub ConnectionCheckFailsWhereNoServerAnswers()
        Dim db As New clsDB.clsDatabase
        ' Port 1 follows the comma, and nothing answers there; both calls must fail with False
        ' rather than throw.
        db.DBServer = "127.0.0.1,1"
        Assert.False(db.CheckDBConnection())
        Assert.False(db.ExecuteSQLBulkCopy(New DataTable, "StandInT_Bulk"))
    End Sub

    <Fact>
    Public Sub CreateDropTableHoldsOnlyForMinusOne()
        Dim db As clsDB.clsDatabase = NewDb()
        ' Drops any table left from an earlier run, so the first create below really creates it.
        Assert.True(db.ExecuteSQLCommand("IF EXISTS (SELECT * FROM information_schema.tables WHERE table_name = 'StandInT_If') DROP TABLE StandInT_If"))
        Const create As String = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='StandInT_If') BEGIN CREATE TABLE StandInT_If (Tag nvarchar(10) NOT NULL PRIMARY KEY) END"
        Const insert As String = "IF NOT EXISTS(SELECT * FROM StandInT_If WHERE Tag = 'A') BEGIN INSERT INTO StandInT_If VALUES ('A') END ELSE BEGIN UPDATE StandInT_If SET Tag = 'B' WHERE Tag = 'X' END"
        ' CreateDropTable holds only when the command reports -1, as SQL Server does for DDL and
        ' for a batch that changed no rows; one inserted row reports 1.
        Assert.True(db.CreateDropTable(create))
        ' The table now exists, so the IF skips the create; no rows change and -1 still holds.
        Assert.True(db.CreateDropTable(create))
        ' The insert adds one row and reports 1, so the call gives False.
        Assert.False(NewDb().CreateDropTable(insert))
    End Sub

    <Fact>
    Public Sub EveryCallGivesItsConnectionBack()
        Dim db As clsDB.clsDatabase = NewDb()
        Recreate("StandInT_Pool", "Tag nvarchar(25) NOT NULL, Descr nvarchar(255), Img image")
        Dim t As New DataTable
        t.Columns.Add("Tag", GetType(String))
        t.Rows.Add("B")
        Dim image As MemoryStream = Nothing
        ' Thirty rounds of five calls; if each call kept its connection, 150 would be open, far
        ' above the range below.
        For i As Integer = 1 To 30
            Assert.True(db.SavePhotoToDB("INSERT INTO StandInT_Pool (Tag, Img) VALUES (@PhotoTag, @Photo)", "P", New Byte() {1}))
            Assert.True(db.SaveMapToDB("INSERT INTO StandInT_Pool VALUES (@FlrPlanTag, @FlrPlanDesc, @FlrPlanMap)", "M", "Plan", New Byte() {2}))
            Assert.True(db.ExecuteSQLImage("SELECT Img FROM StandInT_Pool WHERE Tag = 'M'", image))
            Assert.True(db.ExecuteSQLBulkCopy(t, "StandInT_Pool"))
            Assert.True(db.CreateDropTable("IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='StandInT_Pool') BEGIN CREATE TABLE StandInT_Pool (Tag nvarchar(25)) END"))
        Next
        ' A connection given back is lent again, so the calls share a few; one a call kept stays open.
        Dim open As Integer = Net.NetworkInformation.IPGlobalProperties.GetIPGlobalProperties().GetActiveTcpConnections().Count(
            Function(c) c.RemoteEndPoint.Port = 1433 AndAlso c.State = Net.NetworkInformation.TcpState.Established)
        ' Connections are counted across the whole machine, so any other client of the server on
        ' port 1433 adds to this number.
        Assert.InRange(open, 1, 5)
    End Sub
End Class
