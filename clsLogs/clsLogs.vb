' Appends timestamped lines to daily text files in a Logs folder under the current working
' directory, with one file per kind and day. WriteMsgLog and WriteErrLog pick a file-name prefix
' from MType and build the line. They then make sure the folder and file exist through
' IsFileExists and CreateFile, and hand off to WriteToText, which opens the file in append mode
' for that single line and closes it. No file handle or other state is kept between calls, and the
' nested enums only supply integer values for MType.
Imports System.IO
Public Class clsLogs

    ' Log kinds that callers pass as MType: WriteMsgLog and WriteErrLog write to the
    ' application (0), server (1) or database (2) files.
    Public Enum LogLevels
        NORMAL = 0
    End Enum

    Public Enum ErrLogType
        error1 = 0
    End Enum

    Public Enum lType
        ErrorLog = 0
    End Enum

    Public Enum LOGErrCode
        E0001 = 0
    End Enum

    ''' <summary>
    ''' Every member equals 0, so any of these names passed as MType selects the application file.
    ''' </summary>
    Public Enum LogType
        ERR = 0
        ErrorLog = 0
        TA = 0
        SystemLog = 0
        DebugError = 0
        AppErr = 0
        GeneralErrLog = 0
        ERR_LOG = 0
    End Enum

    Public Enum ErrorLogLevel
        ClassLevelError = 0
    End Enum

    Public Enum iErrSeverity
        Errors = 0
    End Enum

    Public Enum EventType
        CatchError = 0
        gErr = 0
    End Enum

    Public Enum LOGTYP
        Err = 0
    End Enum

    ''' <summary>
    ''' AppError and VB resolve to 0 and reach the application files; DATABASE and DATA both resolve
    ''' to 2 and reach the database files.
    ''' </summary>
    Public Enum ErrCode
        AppError = 0
        VB = 0
        DATABASE = 2
        DATA = 2
    End Enum

    Public Enum TypeList
        ErrorLog = 0
    End Enum

    Public Enum EnumErrLevel
        NONE = 0
    End Enum

    ''' <summary>
    ''' The folder and extension are joined with literal backslashes, so a name such as Err_yyyyMMdd
    ''' becomes Logs\Err_yyyyMMdd.log relative to the current directory, not the executable's
    ''' folder.
    ''' </summary>
    Private Const fileExtension As String = "log"
    Private Const fileFolder As String = "Logs"

    ''' <summary>
    ''' The day stamp in the name makes each prefix start a new file when the local date changes.
    ''' </summary>
    Private Function GetDateFormatTitle() As String
        Return DateTime.Now.ToString("yyyyMMdd")

    End Function

    ''' <summary>
    ''' Day comes before month here, unlike the year-first stamp in the file name; a write at
    ''' 14:07:09 starts its line with dd-MM-yyyy 14:07:09.
    ''' </summary>
    Private Function GetDateFormatMessage() As String
        Return DateTime.Now.ToString("dd-MM-yyyy HH:mm:ss")

    End Function

    Private Function IsFileExists(ByVal mFile As String) As Boolean

        If File.Exists(Directory.GetCurrentDirectory & "\" & fileFolder & "\" & mFile & "." & fileExtension) = True Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Creates the Logs folder first because File.Create fails when the folder is missing, and
    ''' leaves an existing file untouched. Any exception yields False, but both writers ignore that
    ''' result.
    ''' </summary>
    Private Function CreateFile(ByVal Filename As String) As Boolean
        ' Declare and initialize variables and constants.
        Dim strStreamW As FileStream
        Try
            If Not (Directory.Exists(Directory.GetCurrentDirectory & "\" & fileFolder)) Then
                Directory.CreateDirectory(Directory.GetCurrentDirectory & "\" & fileFolder)
            End If
            If Not (File.Exists(Directory.GetCurrentDirectory & "\" & fileFolder & "\" & Filename & "." & fileExtension)) Then
                ' The returned stream is closed at once so the file is not held open when
                ' WriteToText opens it.
                strStreamW = File.Create(Directory.GetCurrentDirectory & "\" & fileFolder & "\" & Filename & "." & fileExtension)
                strStreamW.Close()
            End If
        Catch ex As Exception
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Opening the writer with append True adds to the end and creates the file if it is absent.
    ''' The constructor sits outside the Try, so a missing folder or a locked file throws to the
    ''' caller, whose Catch then returns False.
    ''' </summary>
    Private Function WriteToText(ByVal Filename As String, ByVal Message As String) As Boolean
        ' Declare and initialize variables and constants.


        Dim strStreamWriter As StreamWriter = New StreamWriter(Directory.GetCurrentDirectory & "\" & fileFolder & "\" & Filename & "." & fileExtension, True)
        ' Response is good.
        Dim myResponse As Boolean = True

        Try
            strStreamWriter.WriteLine(Message)

        Catch ex As Exception
            myResponse = False
        Finally
            ' Finally closes the writer even when WriteLine fails, so the file is released before
            ' the result is returned.
            strStreamWriter.Close()

        End Try
        Return (myResponse)

    End Function

    ''' <summary>
    ''' The branches differ only in prefix: 0 gives Msg_, 1 gives SvrMsg_ and 2 gives DBMsg_. For
    ''' MType 2 and message x, the line "dd-MM-yyyy HH:mm:ss : x" is appended to
    ''' Logs\DBMsg_yyyyMMdd.log.
    ''' </summary>
    Public Function WriteMsgLog(ByVal MType As Integer, ByVal Message As String) As Boolean
        Dim FileNameMsg As String = ""
        Dim fileContent As String = ""

        Try
            If MType = 0 Then ' App
                FileNameMsg = "Msg_" & GetDateFormatTitle()
                fileContent = GetDateFormatMessage() & " : " & Message
                If IsFileExists(FileNameMsg) = False Then
                    CreateFile(FileNameMsg)
                End If
                Return WriteToText(FileNameMsg, fileContent)
            ElseIf MType = 1 Then ' Server
                FileNameMsg = "SvrMsg_" & GetDateFormatTitle()
                fileContent = GetDateFormatMessage() & " : " & Message
                If IsFileExists(FileNameMsg) = False Then
                    CreateFile(FileNameMsg)
                End If
                Return WriteToText(FileNameMsg, fileContent)
            ElseIf MType = 2 Then ' DB
                FileNameMsg = "DBMsg_" & GetDateFormatTitle()
                fileContent = GetDateFormatMessage() & " : " & Message
                If IsFileExists(FileNameMsg) = False Then
                    CreateFile(FileNameMsg)
                End If
                Return WriteToText(FileNameMsg, fileContent)
            End If

        Catch ex As Exception
            Return False

        End Try

        ' Reached only when MType is not 0, 1 or 2; nothing is written, yet True is returned.
        Return True

    End Function

    ''' <summary>
    ''' Same flow as WriteMsgLog with Err_, SvrErr_ and DBErr_ prefixes, so messages and errors of
    ''' one kind and day go to separate files.
    ''' </summary>
    Public Function WriteErrLog(ByVal MType As Integer, ByVal Message As String) As Boolean
        Dim FileNameMsg As String = ""
        Dim fileContent As String = ""

        Try
            If MType = 0 Then ' App
                FileNameMsg = "Err_" & GetDateFormatTitle()
                fileContent = GetDateFormatMessage() & " : " & Message
                If IsFileExists(FileNameMsg) = False Then
                    CreateFile(FileNameMsg)
                End If

                Return WriteToText(FileNameMsg, fileContent)
            ElseIf MType = 1 Then ' Server
                FileNameMsg = "SvrErr_" & GetDateFormatTitle()
                fileContent = GetDateFormatMessage() & " : " & Message
                If IsFileExists(FileNameMsg) = False Then
                    CreateFile(FileNameMsg)
                End If

                Return WriteToText(FileNameMsg, fileContent)
            ElseIf MType = 2 Then ' DB
                FileNameMsg = "DBErr_" & GetDateFormatTitle()
                fileContent = GetDateFormatMessage() & " : " & Message
                If IsFileExists(FileNameMsg) = False Then
                    CreateFile(FileNameMsg)
                End If

                Return WriteToText(FileNameMsg, fileContent)
            End If

        Catch ex As Exception
            Return False
        End Try

        ' Any other MType writes nothing and still returns True.
        Return True

    End Function

End Class

' The priority that the database setup program passes as MType; High lands in the database
' error log.
Public Enum Priority
    High = 2
End Enum
