''' <summary>
''' Login dialog owned by the main form: on load it takes the owner's log and database server, marks
''' a relogin as in progress and fills the username list from SystemUser. The login button checks
''' the typed name and password against the stored row, then looks in SystemUserLogin for an
''' existing session, which only an administrator may take over after confirming. On success it sets
''' the owner's User, inserts or moves the session row, writes an audit entry and closes with OK.
''' Cancel and close report FormCloseType back to the owner through PerformRelogin when Initial is
''' False. Each database method builds its own database object pointed at the owner's server, and
''' typed usernames go through SqlText before entering SQL text.
''' </summary>
Public Class frmLogin
    ''' <summary>
    ''' Replaced in the Load handler by the owner's log object, so errors from then on go to the
    ''' same log as the main form.
    ''' </summary>
    Dim LOG As New clsLogs.clsLogs
    ''' <summary>
    ''' Taken from Owner in the Load handler; every handler and database method reads it, so the
    ''' form must be shown with a frmMain as owner.
    ''' </summary>
    Dim fMain As frmMain
    ''' <summary>
    ''' Public and not assigned in this class; when True, neither Cancel nor FormClosed calls
    ''' PerformRelogin on the owner.
    ''' </summary>
    Public Initial As Boolean
    ''' <summary>
    ''' Mirrors DialogResult and is the value handed to PerformRelogin; it stays None until the
    ''' Cancel or successful-login path sets it.
    ''' </summary>
    Dim FormCloseType As DialogResult
    ''' <summary>
    ''' Set only by CheckUserLogin after an administrator confirms a takeover; CheckLoginDetails
    ''' uses it to choose between moving the session row and inserting a new one.
    ''' </summary>
    Dim ForcedKick As Boolean

    Dim FrmTitle As String = "MAIS 2 Client"

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Try
            DialogResult = Windows.Forms.DialogResult.Cancel
            FormCloseType = Windows.Forms.DialogResult.Cancel
            ' Clearing the flag first keeps FormClosed from calling PerformRelogin a second time
            ' when Me.Close runs below.
            fMain.PerformingRelogin = False
            If Initial = False Then
                fMain.PerformRelogin(FormCloseType)
            End If
            Me.Close()

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmLogin -  BtnCancel_Click : " & ex.Message)
        End Try
    End Sub

    Private Sub BtnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLogin.Click
        Try
            ' CheckLoginDetails closes the form itself on success, so its result here only decides
            ' whether to stop early.
            If CheckLoginDetails() = False Then
                Exit Sub
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmLogin - BtnLogin_Click : " & ex.Message)
        End Try
    End Sub

    'Notes:
    '-COMPONENT:  CheckLoginDetails                                             
    '-DESCRIPTION:  Check user login details based on database values
    '-ASSUMPTION:                  
    '    1) Create a new database object
    '    2) Execute SQL query and retrieve UserPwd data into SQL query
    'Step:
    'Step 1     Create a new database object
    'Step 2     Execute SQL query and retrieve UserPwd data into SQL query
    '           2.1  If SQL query is successful,
    '                proceed to save all result into ArrayList 
    '                and split result into an array base on "|"
    '           2.2  Proceed to check if CmbBoxUsrname.text is equal to the 
    '                retrieved result
    '           2.3  if yes.
    '                proceed to check if txtPwd.Text is equal
    '                to the retrieved password 
    '           2.4  if yes.
    '                proceed to check if the user may log into the system, if not 
    '                exit function 
    '           2.5  else if no.  ERROR
    '                return false

    Private Function CheckLoginDetails() As Boolean
        ' The SQL match on Username depends on the server's collation; the name is compared again
        ' in code after the row comes back.
        Dim SQLQuery As String = "SELECT Username, Password FROM SystemUser WHERE Username = '" & SqlText(CmbBoxUsrname.Text) & "'"
        Dim SQLresult As New ArrayList
        Dim ResultArr As String()
        ResultArr = Nothing

        With New clsDB.clsDatabase
            .DBServer = fMain.SQL.DBServer
            Try
                If .ExecuteSQLQuery(SQLQuery, SQLresult) = True Then
                    'If SQL query successful, split result 
                    If SQLresult.Count > 0 Then
                        ' Only the first row is used; it is split on "|" so index 0 is Username
                        ' and index 1 is Password, in SELECT order. The name check ignores case
                        ' and trims the stored value, while the password check is exact: typed
                        ' "admin" matches stored "Admin ", but "Secret" does not match "secret".
                        ResultArr = Split(SQLresult(0), "|")
                    Else
                        'If username not found
                        MsgBox("Invalid user, please enter user name again!", MsgBoxStyle.Exclamation, "Invalid User")
                        ' Selecting the text lets the user type over the rejected name at once.
                        CmbBoxUsrname.SelectAll()
                        CmbBoxUsrname.Focus()
                        Return False
                    End If
                Else
                    'If SQL query failed
                    LOG.WriteErrLog(0, "frmLogin - CheckLoginDetails : Failed to retrieve info from SystemUser table <" & SQLQuery & ">")
                    MsgBox("Unable to load data from database", MsgBoxStyle.Exclamation, FrmTitle)
                    ' Query failure is logged with the full SQL text and stops the login without
                    ' closing the form.
                    Return False
                End If

                'Compare USERNAME if found
                If String.Compare(CmbBoxUsrname.Text, Trim(ResultArr(0)), True) = 0 Then
                    'Compare PASSWORD if found then proceed 
                    If txtPwd.Text = Trim(ResultArr(1)) Then
                        'Username and password match
                        If Not CheckUserLogin(CmbBoxUsrname.Text) Then
                            ' CheckUserLogin gives False when the session query fails, when a
                            ' non-administrator already has a session, or when an administrator
                            ' answers No; the form stays open in each case.
                            Return False
                        End If

                        ' DialogResult and FormCloseType are both set before Close so FormClosed
                        ' can pass OK on to the owner.
                        DialogResult = Windows.Forms.DialogResult.OK
                        FormCloseType = Windows.Forms.DialogResult.OK
                        ' The owner gets the name as typed, not the casing stored in SystemUser.
                        fMain.User = CmbBoxUsrname.Text

                        ' False means no session row was found, so a new row is inserted; True
                        ' means a row exists and is repointed to this PC, and the audit text
                        ' becomes "Force logout" instead of "Successfully login".
                        If Not ForcedKick Then
                            'Add into UserLoginTable
                            AddUserLogin()

                            'Log into the audit trail
                            AuditTrail(CmbBoxUsrname.Text, vbNullString, ForcedKick)
                        Else
                            'Change workstation 
                            changeUserLoginWorkStation()

                            'Log into the audit trail
                            AuditTrail(CmbBoxUsrname.Text, My.Computer.Name, ForcedKick)
                        End If

                        ' Closing raises FormClosed, which hides the form and calls PerformRelogin
                        ' with OK when Initial is False and the relogin flag is still set.
                        Close()
                    Else
                        MsgBox("Invalid password for current user, please enter again!", MsgBoxStyle.Exclamation, "Invalid Password")
                        txtPwd.SelectAll()
                        txtPwd.Focus()
                        Return False
                    End If
                End If

                Return True

            Catch ex As Exception
                ' After an exception the function ends with the Boolean default, False.
                LOG.WriteErrLog(0, "frmLogin - CheckLoginDetails : " & ex.Message)
            Finally
                ' Runs on every Return path inside the Try as well, so the database object is
                ' closed even when login is refused.
                .Close()
            End Try
        End With
    End Function

    Private Function SqlText(ByVal Value As String) As String
        ' Doubles each single quote so the value stays inside a quoted SQL literal: O'Brien
        ' becomes O''Brien.
        Return Replace(Value, "'", "''")
    End Function

    ''' <summary>
    ''' Updates only an existing row; if no session row exists for the user, no row is changed.
    ''' </summary>
    Private Sub changeUserLoginWorkStation()
        Dim SQLQuery As String
        Dim WorkStation As String
        Dim User As String

        With New clsDB.clsDatabase
            .DBServer = fMain.SQL.DBServer
            WorkStation = My.Computer.Name
            User = CmbBoxUsrname.Text
            ' The computer name goes into the SQL as is, without SqlText.
            SQLQuery = "UPDATE SystemUserLogin SET WorkStation='" & WorkStation & "' WHERE SystemUser='" & SqlText(User) & "'"

            If Not .ExecuteSQLCommand(SQLQuery) Then
                MsgBox("Unable to retrieve login info from database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "frmMain - userLoginTimer_Tick() : Failed to retrieve info from table SystemUserLogin < " & SQLQuery & ">")
            End If
        End With
    End Sub

    ''' <summary>
    ''' Positional VALUES, so the SystemUserLogin column order must be user first and workstation
    ''' second.
    ''' </summary>
    Private Sub AddUserLogin()
        Dim SQLQuery As String
        Dim WorkStation As String
        Dim User As String

        With New clsDB.clsDatabase
            .DBServer = fMain.SQL.DBServer
            WorkStation = My.Computer.Name
            User = CmbBoxUsrname.Text
            SQLQuery = "INSERT INTO SystemUserLogin VALUES ('" & SqlText(User) & "','" & WorkStation & "')"

            If Not .ExecuteSQLCommand(SQLQuery) Then
                MsgBox("Unable to retrieve login info from database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "frmMain - userLoginTimer_Tick() : Failed to retrieve info from table SystemUserLogin < " & SQLQuery & ">")
            End If
        End With
    End Sub

    Private Sub txtPwd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPwd.KeyDown
        Try
            ' Enter with both boxes filled acts like clicking the login button; an empty password
            ' shows a prompt and keeps focus in the password box.
            If e.KeyCode = Keys.Enter Then
                If Not (CmbBoxUsrname.Text Is "") And Not (txtPwd.Text Is "") Then
                    BtnLogin.PerformClick()
                ElseIf (txtPwd.Text = "") Then
                    MsgBox("Please enter the user password", MsgBoxStyle.Exclamation, "Password")
                    txtPwd.Focus()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmLogin - txtPwd_KeyDown : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clears and refills the list on each call, so repeated loads do not add duplicates.
    ''' </summary>
    Private Sub PopulateUsernameCombobox()
        Dim SQLQuery As String = "SELECT DISTINCT Username FROM SystemUser"
        Dim SQLresult As New ArrayList
        Dim ResultArr As String()

        With New clsDB.clsDatabase
            .DBServer = fMain.SQL.DBServer
            Try
                'Retrieve username from SystemUser table
                CmbBoxUsrname.Items.Clear()
                If .ExecuteSQLQuery(SQLQuery, SQLresult) Then
                    'If SQL query successful, split result
                    If SQLresult.Count > 0 Then
                        For i As Integer = 0 To SQLresult.Count - 1
                            ResultArr = Split(SQLresult(i), "|")
                            ' Names are trimmed before being shown; after the loop the first name
                            ' is preselected, while with zero rows the list stays empty and
                            ' nothing is selected.
                            CmbBoxUsrname.Items.Add(Trim(ResultArr(0)))
                        Next
                        'Select 1st item in the combobox
                        CmbBoxUsrname.SelectedIndex = 0
                    End If
                Else
                    MsgBox("Unable to load data from database", MsgBoxStyle.Exclamation, FrmTitle)
                    LOG.WriteErrLog(0, "frmLogin - PopulateUsernameCombobox : Failed to retrieve info from SystemUser table <" & SQLQuery & ">")
                    ' Exit Sub still runs the Finally block, so the database object is closed.
                    Exit Sub
                End If

            Catch ex As Exception
                LOG.WriteErrLog(0, "frmLogin - PopulateUsernameCombobox : " & ex.Message)
            Finally
                .Close()
            End Try
        End With

    End Sub

    Private Sub frmLogin_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Only a close made while PerformingRelogin is still True reports back; Cancel clears that
        ' flag after reporting, so it is not reported twice.
        If Initial = False Then
            If fMain.PerformingRelogin = True Then
                ' Hiding first keeps the closing dialog off screen while the owner runs
                ' PerformRelogin.
                Me.Hide()
                fMain.PerformRelogin(FormCloseType)
            End If
        End If
    End Sub

    Private Sub fLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Owner is converted to frmMain; the later steps read from it, so this line must run
        ' first.
        fMain = Me.Owner
        ' Set here so that closing the form by any route other than Cancel calls PerformRelogin
        ' from FormClosed.
        fMain.PerformingRelogin = True
        LOG = fMain.LOG
        ' Needs fMain already set because the query uses the owner's database server.
        PopulateUsernameCombobox()
    End Sub

    'Notes:
    '-COMPONENT:  AuditTrail                                             
    '-DESCRIPTION:  For forcelogout and Login
    '-PARAMETER:              
    '    1)UsrName
    '    2)strWorkStation
    '    
    'Step:
    'Step 1     store local variable                 
    Private Sub AuditTrail(ByVal UsrName As String, ByVal strWorkStation As String, ByVal ForceKick As Boolean)
        ' The message depends only on ForceKick; both cases record "Login" as the form and the
        ' action.
        If Not ForceKick Then
            Call AuditTrail2("Successfully login", "Login", "Login")
        Else
            Call AuditTrail2("Force logout", "Login", "Login")
        End If
    End Sub

    'Notes:
    '-COMPONENT:  AuditTrail2                                             
    '-DESCRIPTION:  Audit Trail
    '-PARAMETER:              
    '    1)Data
    '    2)Form
    '    3)Action     
    Private Sub AuditTrail2(ByVal Data As String, ByVal Form As String, ByVal Action As String)
        Dim SQLQuery As String
        Dim WorkStation As String = My.Computer.Name
        ' Date and time come from two separate Date.Now reads and are stored as text: a time of
        ' 14:05:09 gives "140509". Values are positional, so the AuditTrail column order must
        ' match.
        SQLQuery = "INSERT INTO AuditTrail VALUES ('" & Date.Now.ToString("yyyyMMdd") & "', '" & Date.Now.ToString("HHmmss") _
                    & "', '" & SqlText(CmbBoxUsrname.Text) & "', '" & Data & "','" & WorkStation & "','" & Form & "','" & Action & "')"

        With New clsDB.clsDatabase
            .DBServer = fMain.SQL.DBServer
            Try
                ' A failed insert shows a critical message but does not undo the login that has
                ' already been accepted.
                If Not .ExecuteSQLCommand(SQLQuery) Then
                    MsgBox("Unable to insert data into Audit Trail", MsgBoxStyle.Critical, FrmTitle)
                    LOG.WriteErrLog(0, "frmMain - AuditTrail : Failed to insert info to AuditTrail table <" & SQLQuery & ">")
                End If
            Catch ex As Exception
                LOG.WriteErrLog(0, "frmMain - AuditTrail : " & ex.Message)
            Finally
                .Close()
            End Try
        End With
    End Sub

    'Notes:
    '-COMPONENT:  CheckUserLogin                                             
    '-DESCRIPTION:  Check whether the user is already logged in at a workstation
    '-PARAMETER:              
    '    1)UserName
    '    
    'Step:
    'Step 1     store local variable    
    '           1.1 If the user is not logged in, let the user log in
    '               if it's logged in and admin, ask whether to force login
    '               else refuse the login 

    Private Function CheckUserLogin(ByVal Username As String) As Boolean

        ' The N prefix makes the literal Unicode, so non-ASCII usernames compare correctly with an
        ' nvarchar column.
        Dim SQLQuery As String = "SELECT SystemUser, Workstation FROM SystemUserLogin WHERE SystemUser = N'" & SqlText(Username) & "'"
        Dim SQLresult As New ArrayList
        Dim ResultArr As String()

        With New clsDB.clsDatabase
            .DBServer = fMain.SQL.DBServer
            Try
                If Not .ExecuteSQLQuery(SQLQuery, SQLresult) Then
                    MsgBox("Unable to retrieve login data from database", MsgBoxStyle.Exclamation, FrmTitle)
                    LOG.WriteErrLog(0, "frmLogin - CheckUserLogin : Failed to retrieve info from SystemUserLogin table <" & SQLQuery & ">")
                    ' Assigning the function name sets the result, and Exit Function returns it
                    ' after Finally runs.
                    CheckUserLogin = False
                    Exit Function
                End If

                'If SQL query successful, split result 
                If SQLresult.Count > 0 Then
                    ' Only the first session row is read; the admin check uses the stored
                    ' SystemUser value, and index 1 is the workstation shown in the prompt.
                    ResultArr = Split(SQLresult(0), "|")
                    'Check if it's admin user
                    If IsAdmin(ResultArr(0).Trim) Then
                        ' Yes sets ForcedKick and lets the login go on as a takeover; No returns
                        ' False, so the login stops.
                        If MsgBox("The username is already login to the system at PC <" & ResultArr(1) & ">. " & vbNewLine & "Do you want to force login from this workstation?", MsgBoxStyle.YesNo, "") = MsgBoxResult.Yes Then
                            ForcedKick = True
                        Else
                            ForcedKick = False
                        End If
                        CheckUserLogin = ForcedKick
                    Else
                        ' Any existing session held by a non-administrator blocks this login
                        ' outright.
                        MsgBox("You cannot force login from this workstation as " & vbNewLine _
                                & "the current username<" & CmbBoxUsrname.Text & ">  is not administrator user", MsgBoxStyle.Exclamation, FrmTitle)
                        CheckUserLogin = False
                        Exit Function
                    End If
                Else
                    ' No session row means the user is not logged in anywhere, so the login may go
                    ' ahead and ForcedKick keeps its current value.
                    CheckUserLogin = True
                End If
            Catch ex As Exception
                ' An exception leaves the result at its default, False, so the login is refused.
                LOG.WriteErrLog(0, "frmLogin - CheckUserLogin : " & ex.Message)
            Finally
                .Close()
            End Try
        End With

    End Function

    'Notes:
    '-COMPONENT:  UpdateUserLogin                                             
    '-DESCRIPTION:  add or update the user's workstation in login database
    '-PARAMETER:              
    '    1)Username
    'Step:
    'Step 1     store local variable                 
    
    Private Sub UpdateUserLogin(ByVal Username As String)
        Dim WorkStation As String
        
        With New clsDB.clsDatabase
            .DBServer = fMain.SQL.DBServer
            Try
                ' Returns without touching the table when the owner's LoginArg equals the fixed
                ' value compared here; the Finally block still closes the database object.
                If fMain.LoginArg = "ITGM1400" Then
                    Exit Sub
                End If

                WorkStation = My.Computer.Name
                ' One batch that inserts a row when none exists for the user and otherwise updates
                ' the workstation, so the user keeps one row in a single round trip.
                Dim SQLQuery As String = "IF (SELECT COUNT(*) FROM SystemUserLogin WHERE SystemUser = '" & SqlText(Username) & "') = 0 " & _
                                         "BEGIN " & _
                                         "INSERT INTO SystemUserLogin VALUES ('" & SqlText(Username) & "', '" & WorkStation & "') " & _
                                         "END " & _
                                         "ELSE " & _
                                         "BEGIN " & _
                                         "UPDATE SystemUserLogin SET WorkStation = '" & WorkStation & "' WHERE SystemUser = '" & SqlText(Username) & "' " & _
                                         "END"

                If Not .ExecuteSQLCommand(SQLQuery) Then
                    MsgBox("Unable to save login data into the database", MsgBoxStyle.Exclamation, FrmTitle)
                    LOG.WriteErrLog(0, "frmLogin - UpdateUserLogin : Failed to insert info to SystemUserLogin table <" & SQLQuery & ">")
                End If
            Catch ex As Exception
                LOG.WriteErrLog(0, "frmLogin - UpdateUserLogin : " & ex.Message)
            Finally
                .Close()
            End Try
        End With
    End Sub

    'Notes:
    '-COMPONENT:  IsAdmin                                             
    '-DESCRIPTION:  check the current user is whether admin user or not
    '-PARAMETER:              
    '    1)UserName
    'Step:
    'Step 1     store local variable   
    '           1.1 if SQL query failed
    '           1.2 else if retrieve result was successful 
    '           1.0 return false in the end
    Private Function IsAdmin(ByVal UsrName As String) As Boolean

        ' Administrator status comes from the SysGroupTag column of the user's SystemUser row.
        Dim SQLQuery As String = "SELECT SysGroupTag FROM SystemUser WHERE Username = '" & SqlText(UsrName) & "'"
        Dim SQLresult As New ArrayList
        Dim ResultArr As String()

        With New clsDB.clsDatabase
            .DBServer = fMain.SQL.DBServer
            Try
                If Not .ExecuteSQLQuery(SQLQuery, SQLresult) Then
                    MsgBox("Unable to retrieve user name from the database.", MsgBoxStyle.Critical, FrmTitle)
                    LOG.WriteErrLog(0, "frmLogin - IsAdmin : Failed to retrieve info from SystemUser table <" & SQLQuery & ">")
                    ' A failed query counts as not administrator, which makes CheckUserLogin
                    ' refuse the login.
                    Return False
                End If

                If SQLresult.Count > 0 Then
                    ResultArr = Split(SQLresult(0), "|")
                    ' The comparison is exact and case-sensitive after trimming, so a tag of
                    ' "administrator" is not accepted.
                    If ResultArr(0).Trim = "Administrator" Then
                        Return True
                    Else
                        Return False
                    End If
                End If

            Catch ex As Exception
                ' With zero rows or after an exception the function falls through and returns the
                ' default, False.
                LOG.WriteErrLog(0, "frmLogin() - IsAdmin : " & ex.Message)
            Finally
                .Close()
            End Try
        End With
    End Function
End Class
