Imports System.Reflection

''' <summary>
''' Rows in VelraVik behind the SQL Server stand-in (127.0.0.1) through the clsDatabase the forms use,
''' a form's members by name, and a hook that acts on a modal dialog once it is shown.
''' </summary>
Public Module Kit
    Public Const Server As String = "127.0.0.1"

    Public Sub Exec(ByVal ParamArray sql() As String)
        For Each s In sql
            Dim d As New clsDB.clsDatabase With {.DBServer = Server}
            If Not d.ExecuteSQLCommand(s) Then Throw New Exception("SQL failed: " & s)
        Next
    End Sub

    Public Function Rows(ByVal sql As String) As List(Of String())
        Dim d As New clsDB.clsDatabase With {.DBServer = Server}
        Dim a As New ArrayList
        If Not d.ExecuteSQLQuery(sql, a) Then Throw New Exception("SQL failed: " & sql)
        Return a.Cast(Of String)().Select(Function(r) r.TrimEnd("|"c).Split("|"c).Select(Function(c) c.Trim).ToArray()).ToList()
    End Function

    ''' <summary>A reader with its unit number and controller type (03 = car park).</summary>
    Public Sub AddReader(ByVal tag As String, ByVal unitNo As String, ByVal ctrlType As String)
        Exec("DELETE FROM Reader WHERE ReaderTag = '" & tag & "'",
             "INSERT INTO Reader (ReaderTag, UnitNo, ControllerType, Description, AreaIn, AreaOut, PINOffset, LockReleaseTime, ATZ_LockRelease, Enable_ATZLR, ATZ_PIN, AntiPassback, InhibitAccess, CardDatabase, CardPIN, DoorSensor, FloorPlan) " &
             "VALUES ('" & tag & "', '" & unitNo & "', '" & ctrlType & "', '', '', '', '00', '05', '', '0', '', '0', '0', '1', '0', '0', '')")
    End Sub

    ''' <summary>A card held by a staff member, with an access tag.</summary>
    Public Sub AddCardHolder(ByVal cardNo As String, ByVal staffNo As String, ByVal name As String, ByVal accTag As String)
        Exec("DELETE FROM Cards WHERE CardNo = '" & cardNo & "'", "DELETE FROM Personnel WHERE StaffNo = '" & staffNo & "'",
             "INSERT INTO Personnel (StaffNo, Name, BirthDate, ICNo, Address, MobileNo, BusinessNo, EmailAddr, DeptTag, PostTag, DateJoined, PhotoTag, WorkSchd_Set) " &
             "VALUES ('" & staffNo & "', '" & name & "', '', '', '', '', '', '', '', '', '', '', '1')",
             "INSERT INTO Cards (CardNo, StaffNo, PIN, Start_Date, Expiry_Date, AccTag, LiftAccTag, CardType, TmpCardNo, SkipAPB, SendBit, ExpiryCheckBit, IMX_Mgmt, Blocked) " &
             "VALUES ('" & cardNo & "', '" & staffNo & "', '0000', '20240101', '20991231', '" & accTag & "', '', 'USR', '', '0', '0', '0', '0', '0')")
    End Sub

    Public Function Ctl(Of T As Control)(ByVal frm As Form, ByVal name As String) As T
        Return CType(frm.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>A designer member (WithEvents property or field) by name.</summary>
    Public Function Member(ByVal obj As Object, ByVal name As String) As Object
        Const F As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
        Dim p = obj.GetType().GetProperty(name, F)
        If p IsNot Nothing Then Return p.GetValue(obj)
        Return obj.GetType().GetField(name, F).GetValue(obj)
    End Function

    Public Function CallPrivate(ByVal obj As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Return obj.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(obj, args)
    End Function

    ''' <summary>Runs act on the first shown form of type T (inside its modal loop), then closes it.</summary>
    Public Function OnDialog(Of T As Form)(ByVal act As Action(Of T)) As Timer
        Dim tmr As New Timer With {.Interval = 100}
        AddHandler tmr.Tick, Sub()
                                 For Each f As Form In Application.OpenForms
                                     If TypeOf f Is T AndAlso f.Visible Then
                                         tmr.Stop()
                                         Try
                                             act(CType(f, T))
                                         Finally
                                             f.Close()
                                         End Try
                                         Exit For
                                     End If
                                 Next
                             End Sub
        tmr.Start()
        Return tmr
    End Function
End Module
