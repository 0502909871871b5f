' Keeps the server's settings in one XML file, MServerConfig.xml, by round-tripping a SvrParam
' object through XmlSerializer. Each public function takes the folder path and reads the whole
' file through LoadConfigSettings. Load functions then copy a few values out. Save functions
' change a few properties and write the whole object back with FileMode.Create, so each save
' rewrites every setting. CreateConfigFile and RestoreDefaultConfig write a full set of default
' values instead of editing single fields. The file is the only state shared between calls, and it
' is read again on each call; failures to open or parse it are logged and rethrown rather than
' returned as False.
Imports System.Xml.Serialization
Imports System.IO

''' <summary>
''' The class holds only the file name constant. Every method works from its FilePath argument, so
''' separate instances all read and write the same file when given the same folder.
''' </summary>
Public Class ServerConfig
    ''' <summary>
    ''' Appended directly to each FilePath argument, so FilePath must be a folder given without a
    ''' trailing backslash: "C:\Srv" becomes "C:\Srv\MServerConfig.xml". Changing this name means
    ''' files already written under the old name are no longer found.
    ''' </summary>
    Private Const FName As String = "\MServerConfig.xml" 'filename : DO NOT ALLOW USER TO CHANGE

    ''' <summary>
    ''' XmlSerializer serializes this class as a whole. It writes each public read/write property as
    ''' an element named after the property, not the field, and relies on the implicit parameterless
    ''' constructor. Renaming a property therefore stops existing files from supplying that setting.
    ''' </summary>
    Public Class SvrParam
        ''' <summary>
        ''' The initializers are what a freshly constructed object holds. On deserialization
        ''' XmlSerializer constructs first and then sets only the elements present in the file, so a
        ''' setting missing from an older file comes back with its initializer value.
        ''' </summary>
        Private _Initial As Boolean = True
        ''' <summary>
        ''' Each default here is written again literally in CreateConfigFile and
        ''' RestoreDefaultConfig. A changed default must be changed in all three places, or new
        ''' files and restored files will disagree with the initializer.
        ''' </summary>
        Private _DBPath As String = "(local)\SQLEXPRESS"
        ''' <summary>
        ''' Each bus has five settings: port, baud, poll timeout, read timeout and send time. Each
        ''' is a separate numbered field for buses 1 to 8 rather than an array. "Not In Use" is the
        ''' port text every default path writes for all eight buses.
        ''' </summary>
        Private _Bus1Port As String = "Not In Use"
        Private _Bus2Port As String = "Not In Use"
        Private _Bus3Port As String = "Not In Use"
        Private _Bus4Port As String = "Not In Use"
        Private _Bus5Port As String = "Not In Use"
        Private _Bus6Port As String = "Not In Use"
        Private _Bus7Port As String = "Not In Use"
        Private _Bus8Port As String = "Not In Use"

        Private _Bus1Baud As Integer = 9600
        Private _Bus2Baud As Integer = 9600
        Private _Bus3Baud As Integer = 9600
        Private _Bus4Baud As Integer = 9600
        Private _Bus5Baud As Integer = 9600
        Private _Bus6Baud As Integer = 9600
        Private _Bus7Baud As Integer = 9600
        Private _Bus8Baud As Integer = 9600

        Private _Bus1PollTO As Integer = 5
        Private _Bus2PollTO As Integer = 5
        Private _Bus3PollTO As Integer = 5
        Private _Bus4PollTO As Integer = 5
        Private _Bus5PollTO As Integer = 5
        Private _Bus6PollTO As Integer = 5
        Private _Bus7PollTO As Integer = 5
        Private _Bus8PollTO As Integer = 5

        Private _Bus1ReadTO As Integer = 1500
        Private _Bus2ReadTO As Integer = 1500
        Private _Bus3ReadTO As Integer = 1500
        Private _Bus4ReadTO As Integer = 1500
        Private _Bus5ReadTO As Integer = 1500
        Private _Bus6ReadTO As Integer = 1500
        Private _Bus7ReadTO As Integer = 1500
        Private _Bus8ReadTO As Integer = 1500

        Private _Bus1SendTime As Integer = 50
        Private _Bus2SendTime As Integer = 50
        Private _Bus3SendTime As Integer = 50
        Private _Bus4SendTime As Integer = 50
        Private _Bus5SendTime As Integer = 50
        Private _Bus6SendTime As Integer = 50
        Private _Bus7SendTime As Integer = 50
        Private _Bus8SendTime As Integer = 50

        ''' <summary>
        ''' No save function in this class writes this value. CreateConfigFile sets it to False, and
        ''' RestoreDefaultConfig keeps whatever value it loaded.
        ''' </summary>
        Private _AutoSaveDebugLog As Boolean = False

        ''' <summary>
        ''' The three visitor priorities have no dedicated load or save function in this class. Only
        ''' the two default writers set them, to 0, and otherwise they are reachable through
        ''' LoadConfigSettings.
        ''' </summary>
        Private _DoorAccessDeviceVisitorPriority As Integer = 0
        Private _CarParkDeviceVisitorPriority As Integer = 0
        Private _LiftAccessDeviceVisitorPriority As Integer = 0
        ''' <summary>
        ''' Like AutoSaveDebugLog, this is set only by CreateConfigFile and is left at its loaded
        ''' value by RestoreDefaultConfig.
        ''' </summary>
        Private _LogCorruptData_WhichBus As Integer = 0

        ''' <summary>
        ''' SaveExportAttdTransaction writes the flag and its path together. The path is stored
        ''' exactly as given, without the trailing-backslash step applied to the card command path.
        ''' </summary>
        Private _ExportAttdTransaction As Boolean = False
        Private _PathSaveExportAttdTransFile As String = ""

        ''' <summary>
        ''' SaveCardCommand writes the card command flag, path, file name and interval together, and
        ''' LoadCardCommand reads them back together.
        ''' </summary>
        Private _EnCardCommand As Boolean = False
        Private _PathSaveCardCommand As String = ""
        Private _CardCommandFile As String = ""
        Private _CardCommandInt As Integer = 5

        Private _SendByString As Integer = 0


        ''' <summary>
        ''' The two Show values have no load or save wrapper here. The default writers set them to
        ''' 0.
        ''' </summary>
        Private _ShowExportAttdTrans As Integer = 0
        Private _ShowCardUpdateCommand As Integer = 0

#Region "Properties"
        ''' <summary>
        ''' The file holds True after CreateConfigFile and False after RestoreDefaultConfig.
        ''' SaveInitial changes only this value.
        ''' </summary>
        Public Property InitialStartup() As Boolean
            Get
                Return _Initial
            End Get
            Set(ByVal value As Boolean)
                _Initial = value
            End Set
        End Property

        ''' <summary>
        ''' LoadDatabasePath reads this value and SaveDatabasePath replaces it on its own. The
        ''' string is stored as given, with no checking.
        ''' </summary>
        Public Property DatabasePath() As String
            Get
                Return _DBPath
            End Get
            Set(ByVal value As String)
                _DBPath = value
            End Set
        End Property

        ''' <summary>
        ''' The XML element takes the property name, so the poll and read timeouts are stored as
        ''' Bus1PollTimeout and Bus1ReadTimeout even though their fields are named _Bus1PollTO and
        ''' _Bus1ReadTO.
        ''' </summary>
        Public Property Bus1Port() As String
            Get
                Return _Bus1Port
            End Get
            Set(ByVal value As String)
                _Bus1Port = value
            End Set
        End Property

        Public Property Bus1Baud() As Integer
            Get
                Return _Bus1Baud
            End Get
            Set(ByVal value As Integer)
                _Bus1Baud = value
            End Set
        End Property

        Public Property Bus1PollTimeout() As Integer
            Get
                Return _Bus1PollTO
            End Get
            Set(ByVal value As Integer)
                _Bus1PollTO = value
            End Set
        End Property

        Public Property Bus1ReadTimeout() As Integer
            Get
                Return _Bus1ReadTO
            End Get
            Set(ByVal value As Integer)
                _Bus1ReadTO = value
            End Set
        End Property

        Public Property Bus1SendTime() As Integer
            Get
                Return _Bus1SendTime
            End Get
            Set(ByVal value As Integer)
                _Bus1SendTime = value
            End Set
        End Property

        Public Property Bus2Port() As String
            Get
                Return _Bus2Port
            End Get
            Set(ByVal value As String)
                _Bus2Port = value
            End Set
        End Property

        Public Property Bus2Baud() As Integer
            Get
                Return _Bus2Baud
            End Get
            Set(ByVal value As Integer)
                _Bus2Baud = value
            End Set
        End Property

        Public Property Bus2PollTimeout() As Integer
            Get
                Return _Bus2PollTO
            End Get
            Set(ByVal value As Integer)
                _Bus2PollTO = value
            End Set
        End Property

        Public Property Bus2ReadTimeout() As Integer
            Get
                Return _Bus2ReadTO
            End Get
            Set(ByVal value As Integer)
                _Bus2ReadTO = value
            End Set
        End Property

        Public Property Bus2SendTime() As Integer
            Get
                Return _Bus2SendTime
            End Get
            Set(ByVal value As Integer)
                _Bus2SendTime = value
            End Set
        End Property

        Public Property Bus3Port() As String
            Get
                Return _Bus3Port
            End Get
            Set(ByVal value As String)
                _Bus3Port = value
            End Set
        End Property

        Public Property Bus3Baud() As Integer
            Get
                Return _Bus3Baud
            End Get
            Set(ByVal value As Integer)
                _Bus3Baud = value
            End Set
        End Property

        Public Property Bus3PollTimeout() As Integer
            Get
                Return _Bus3PollTO
            End Get
            Set(ByVal value As Integer)
                _Bus3PollTO = value
            End Set
        End Property

        Public Property Bus3ReadTimeout() As Integer
            Get
                Return _Bus3ReadTO
            End Get
            Set(ByVal value As Integer)
                _Bus3ReadTO = value
            End Set
        End Property

        Public Property Bus3SendTime() As Integer
            Get
                Return _Bus3SendTime
            End Get
            Set(ByVal value As Integer)
                _Bus3SendTime = value
            End Set
        End Property

        Public Property Bus4Port() As String
            Get
                Return _Bus4Port
            End Get
            Set(ByVal value As String)
                _Bus4Port = value
            End Set
        End Property

        Public Property Bus4Baud() As Integer
            Get
                Return _Bus4Baud
            End Get
            Set(ByVal value As Integer)
                _Bus4Baud = value
            End Set
        End Property

        Public Property Bus4PollTimeout() As Integer
            Get
                Return _Bus4PollTO
            End Get
            Set(ByVal value As Integer)
                _Bus4PollTO = value
            End Set
        End Property

        Public Property Bus4ReadTimeout() As Integer
            Get
                Return _Bus4ReadTO
            End Get
            Set(ByVal value As Integer)
                _Bus4ReadTO = value
            End Set
        End Property

        Public Property Bus4SendTime() As Integer
            Get
                Return _Bus4SendTime
            End Get
            Set(ByVal value As Integer)
                _Bus4SendTime = value
            End Set
        End Property

        Public Property Bus5Port() As String
            Get
                Return _Bus5Port
            End Get
            Set(ByVal value As String)
                _Bus5Port = value
            End Set
        End Property

        Public Property Bus5Baud() As Integer
            Get
                Return _Bus5Baud
            End Get
            Set(ByVal value As Integer)
                _Bus5Baud = value
            End Set
        End Property

        Public Property Bus5PollTimeout() As Integer
            Get
                Return _Bus5PollTO
            End Get
            Set(ByVal value As Integer)
                _Bus5PollTO = value
            End Set
        End Property

        Public Property Bus5ReadTimeout() As Integer
            Get
                Return _Bus5ReadTO
            End Get
            Set(ByVal value As Integer)
                _Bus5ReadTO = value
            End Set
        End Property

        Public Property Bus5SendTime() As Integer
            Get
                Return _Bus5SendTime
            End Get
            Set(ByVal value As Integer)
                _Bus5SendTime = value
            End Set
        End Property

        Public Property Bus6Port() As String
            Get
                Return _Bus6Port
            End Get
            Set(ByVal value As String)
                _Bus6Port = value
            End Set
        End Property

        Public Property Bus6Baud() As Integer
            Get
                Return _Bus6Baud
            End Get
            Set(ByVal value As Integer)
                _Bus6Baud = value
            End Set
        End Property

        Public Property Bus6PollTimeout() As Integer
            Get
                Return _Bus6PollTO
            End Get
            Set(ByVal value As Integer)
                _Bus6PollTO = value
            End Set
        End Property

        Public Property Bus6ReadTimeout() As Integer
            Get
                Return _Bus6ReadTO
            End Get
            Set(ByVal value As Integer)
                _Bus6ReadTO = value
            End Set
        End Property

        Public Property Bus6SendTime() As Integer
            Get
                Return _Bus6SendTime
            End Get
            Set(ByVal value As Integer)
                _Bus6SendTime = value
            End Set
        End Property

        Public Property Bus7Port() As String
            Get
                Return _Bus7Port
            End Get
            Set(ByVal value As String)
                _Bus7Port = value
            End Set
        End Property

        Public Property Bus7Baud() As Integer
            Get
                Return _Bus7Baud
            End Get
            Set(ByVal value As Integer)
                _Bus7Baud = value
            End Set
        End Property

        Public Property Bus7PollTimeout() As Integer
            Get
                Return _Bus7PollTO
            End Get
            Set(ByVal value As Integer)
                _Bus7PollTO = value
            End Set
        End Property

        Public Property Bus7ReadTimeout() As Integer
            Get
                Return _Bus7ReadTO
            End Get
            Set(ByVal value As Integer)
                _Bus7ReadTO = value
            End Set
        End Property

        Public Property Bus7SendTime() As Integer
            Get
                Return _Bus7SendTime
            End Get
            Set(ByVal value As Integer)
                _Bus7SendTime = value
            End Set
        End Property

        Public Property Bus8Port() As String
            Get
                Return _Bus8Port
            End Get
            Set(ByVal value As String)
                _Bus8Port = value
            End Set
        End Property

        Public Property Bus8Baud() As Integer
            Get
                Return _Bus8Baud
            End Get
            Set(ByVal value As Integer)
                _Bus8Baud = value
            End Set
        End Property

        Public Property Bus8PollTimeout() As Integer
            Get
                Return _Bus8PollTO
            End Get
            Set(ByVal value As Integer)
                _Bus8PollTO = value
            End Set
        End Property

        Public Property Bus8ReadTimeout() As Integer
            Get
                Return _Bus8ReadTO
            End Get
            Set(ByVal value As Integer)
                _Bus8ReadTO = value
            End Set
        End Property

        Public Property Bus8SendTime() As Integer
            Get
                Return _Bus8SendTime
            End Get
            Set(ByVal value As Integer)
                _Bus8SendTime = value
            End Set
        End Property

        ''' <summary>
        ''' LoadAutoSaveDebugLogValue reads this property. No function in this class saves it.
        ''' </summary>
        Public Property AutoSaveDebugLog() As Boolean
            Get
                Return _AutoSaveDebugLog
            End Get
            Set(ByVal value As Boolean)
                _AutoSaveDebugLog = value
            End Set
        End Property

        Public Property DoorAccessDeviceVisitorPriority() As Integer
            Get
                Return _DoorAccessDeviceVisitorPriority
            End Get
            Set(ByVal value As Integer)
                _DoorAccessDeviceVisitorPriority = value
            End Set
        End Property

        Public Property CarParkDeviceVisitorPriority() As Integer
            Get
                Return _CarParkDeviceVisitorPriority
            End Get
            Set(ByVal value As Integer)
                _CarParkDeviceVisitorPriority = value
            End Set
        End Property

        Public Property LiftAccessDeviceVisitorPriority() As Integer
            Get
                Return _LiftAccessDeviceVisitorPriority
            End Get
            Set(ByVal value As Integer)
                _LiftAccessDeviceVisitorPriority = value
            End Set
        End Property

        Public Property LogCorruptData_WhichBus() As Integer
            Get
                Return _LogCorruptData_WhichBus
            End Get
            Set(ByVal value As Integer)
                _LogCorruptData_WhichBus = value
            End Set
        End Property

        Public Property ExportAttdTransaction() As Boolean
            Get
                Return _ExportAttdTransaction
            End Get
            Set(ByVal value As Boolean)
                _ExportAttdTransaction = value
            End Set
        End Property

        Public Property PathSaveExportAttdTransFile() As String
            Get
                Return _PathSaveExportAttdTransFile
            End Get
            Set(ByVal value As String)
                _PathSaveExportAttdTransFile = value
            End Set
        End Property

        ''' <summary>
        ''' The element is named EnableCardCommand, not _EnCardCommand, because the property name is
        ''' what XmlSerializer writes. The same holds for CardCommandFilename and IntCardCommand
        ''' below.
        ''' </summary>
        Public Property EnableCardCommand() As Boolean
            Get
                Return _EnCardCommand
            End Get
            Set(ByVal value As Boolean)
                _EnCardCommand = value
            End Set
        End Property

        Public Property PathSaveCardCommand() As String
            Get
                Return _PathSaveCardCommand
            End Get
            Set(ByVal value As String)
                _PathSaveCardCommand = value
            End Set
        End Property

        Public Property CardCommandFilename() As String
            Get
                Return _CardCommandFile
            End Get
            Set(ByVal value As String)
                _CardCommandFile = value
            End Set
        End Property

        Public Property IntCardCommand() As Integer
            Get
                Return _CardCommandInt
            End Get
            Set(ByVal value As Integer)
                _CardCommandInt = value
            End Set
        End Property

        ''' <summary>
        ''' The type is Integer, not Boolean, despite the name. LoadEnableSendByString passes the
        ''' number through unchanged, so any meaning of values other than 0 lies with the caller.
        ''' </summary>
        Public Property EnableSendByString() As Integer
            Get
                Return _SendByString
            End Get
            Set(ByVal value As Integer)
                _SendByString = value
            End Set
        End Property


        Public Property ShowExportAttdTrans() As Integer
            Get
                Return _ShowExportAttdTrans
            End Get
            Set(ByVal value As Integer)
                _ShowExportAttdTrans = value
            End Set
        End Property

        Public Property ShowCardUpdateCommand() As Integer
            Get
                Return _ShowCardUpdateCommand
            End Get
            Set(ByVal value As Integer)
                _ShowCardUpdateCommand = value
            End Set
        End Property


#End Region



    End Class


    'Create new config file with initial value
    Public Function CreateConfigFile(ByVal FilePath As String) As Boolean
        ' RetVal can only stay True here. The Catch sets it to False but then rethrows, so a
        ' caller sees either True or an exception.
        Dim RetVal As Boolean = True
        ' The log writer is opened before the write and closed in the Finally, on success as well
        ' as on failure.
        Dim ConfigWritter As New cLogWritter
        ' Every property is set explicitly even though the values match the field initializers.
        ' The written file therefore does not depend on those initializers.
        Dim newItem As New ServerConfig.SvrParam
        With newItem
            ' Only this writer sets True; RestoreDefaultConfig writes False.
            .InitialStartup = True
            .DatabasePath = "(local)\SQLEXPRESS"
            .Bus1Port = "Not In Use"
            .Bus1Baud = 9600
            .Bus1PollTimeout = 5
            .Bus1ReadTimeout = 1500
            .Bus1SendTime = 50
            .Bus2Port = "Not In Use"
            .Bus2Baud = 9600
            .Bus2PollTimeout = 5
            .Bus2ReadTimeout = 1500
            .Bus2SendTime = 50
            .Bus3Port = "Not In Use"
            .Bus3Baud = 9600
            .Bus3PollTimeout = 5
            .Bus3ReadTimeout = 1500
            .Bus3SendTime = 50
            .Bus4Port = "Not In Use"
            .Bus4Baud = 9600
            .Bus4PollTimeout = 5
            .Bus4ReadTimeout = 1500
            .Bus4SendTime = 50
            .Bus5Port = "Not In Use"
            .Bus5Baud = 9600
            .Bus5PollTimeout = 5
            .Bus5ReadTimeout = 1500
            .Bus5SendTime = 50
            .Bus6Port = "Not In Use"
            .Bus6Baud = 9600
            .Bus6PollTimeout = 5
            .Bus6ReadTimeout = 1500
            .Bus6SendTime = 50
            .Bus7Port = "Not In Use"
            .Bus7Baud = 9600
            .Bus7PollTimeout = 5
            .Bus7ReadTimeout = 1500
            .Bus7SendTime = 50
            .Bus8Port = "Not In Use"
            .Bus8Baud = 9600
            .Bus8PollTimeout = 5
            .Bus8ReadTimeout = 1500
            .Bus8SendTime = 50
            .AutoSaveDebugLog = False
            .CarParkDeviceVisitorPriority = 0
            .DoorAccessDeviceVisitorPriority = 0
            .LiftAccessDeviceVisitorPriority = 0
            .LogCorruptData_WhichBus = 0
            .ExportAttdTransaction = False
            .PathSaveExportAttdTransFile = ""
            .EnableCardCommand = False
            .PathSaveCardCommand = ""
            .CardCommandFilename = ""
            .IntCardCommand = 5

            .EnableSendByString = 0
            .ShowExportAttdTrans = 0
            .ShowCardUpdateCommand = 0
        End With

        ' The serializer is built from the runtime type of the new object, which is SvrParam.
        Dim ser As New XmlSerializer(newItem.GetType)
        Dim fs As FileStream = Nothing

        Try
            ' FileMode.Create makes a new file or truncates an existing one. Calling this on an
            ' existing configuration replaces every current value, including AutoSaveDebugLog and
            ' LogCorruptData_WhichBus, which RestoreDefaultConfig would keep.
            fs = New FileStream(FilePath & FName, FileMode.Create)
            ser.Serialize(fs, newItem)
        Catch ex As Exception
            RetVal = False
            ConfigWritter.WriteLog(LOG_ERROR, "<Server Config Class - Create Config File> Error : " & ex.Message)
            ' The Finally still closes the stream and the log writer before the exception leaves
            ' the method.
            Throw ex
        Finally
            ' fs is still Nothing if the FileStream constructor itself threw, hence the check
            ' before closing.
            If fs IsNot Nothing Then fs.Close()
            ConfigWritter.Close()
        End Try
        Return RetVal
    End Function


    'Restore to default config
    Public Function RestoreDefaultConfig(ByVal FilePath As String) As Boolean
        Dim RetVal As Boolean = True
        Dim newItem As New ServerConfig.SvrParam

        ' The current file is loaded first and the returned flag is not used. If the file is
        ' missing or unreadable, LoadConfigSettings throws, so a restore needs an existing valid
        ' file, which only CreateConfigFile can produce from nothing. Loading first is also what
        ' lets AutoSaveDebugLog and LogCorruptData_WhichBus keep their current values, because the
        ' block below never sets them.
        LoadConfigSettings(FilePath, newItem)
        ' The writer is created after the load, so a load failure leaves no writer from this
        ' method to close.
        Dim ConfigWritter As New cLogWritter
        With newItem
            ' Restored files differ from newly created ones only in this flag and in the two
            ' settings carried over from the loaded file.
            .InitialStartup = False

            'Database Path
            .DatabasePath = "(local)\SQLEXPRESS"

            'Port Setting
            .Bus1Port = "Not In Use"
            .Bus1Baud = 9600
            .Bus1PollTimeout = 5
            .Bus1ReadTimeout = 1500
            .Bus1SendTime = 50

            .Bus2Port = "Not In Use"
            .Bus2Baud = 9600
            .Bus2PollTimeout = 5
            .Bus2ReadTimeout = 1500
            .Bus2SendTime = 50

            .Bus3Port = "Not In Use"
            .Bus3Baud = 9600
            .Bus3PollTimeout = 5
            .Bus3ReadTimeout = 1500
            .Bus3SendTime = 50

            .Bus4Port = "Not In Use"
            .Bus4Baud = 9600
            .Bus4PollTimeout = 5
            .Bus4ReadTimeout = 1500
            .Bus4SendTime = 50

            .Bus5Port = "Not In Use"
            .Bus5Baud = 9600
            .Bus5PollTimeout = 5
            .Bus5ReadTimeout = 1500
            .Bus5SendTime = 50

            .Bus6Port = "Not In Use"
            .Bus6Baud = 9600
            .Bus6PollTimeout = 5
            .Bus6ReadTimeout = 1500
            .Bus6SendTime = 50

            .Bus7Port = "Not In Use"
            .Bus7Baud = 9600
            .Bus7PollTimeout = 5
            .Bus7ReadTimeout = 1500
            .Bus7SendTime = 50

            .Bus8Port = "Not In Use"
            .Bus8Baud = 9600
            .Bus8PollTimeout = 5
            .Bus8ReadTimeout = 1500
            .Bus8SendTime = 50

            .CarParkDeviceVisitorPriority = 0
            .DoorAccessDeviceVisitorPriority = 0
            .LiftAccessDeviceVisitorPriority = 0
            .ExportAttdTransaction = False
            .PathSaveExportAttdTransFile = ""
            .EnableCardCommand = False
            .PathSaveCardCommand = ""
            .CardCommandFilename = ""
            .IntCardCommand = 5

            .EnableSendByString = 0
            .ShowExportAttdTrans = 0
            .ShowCardUpdateCommand = 0

        End With


        ' The write works like CreateConfigFile: the file is overwritten, and errors are logged
        ' and rethrown.
        Dim ser As New XmlSerializer(newItem.GetType)
        Dim fs As FileStream = Nothing


        Try
            ' FileMode.Create truncates the file that was just read, so the loaded values survive
            ' only through newItem.
            fs = New FileStream(FilePath & FName, FileMode.Create)
            ser.Serialize(fs, newItem)
        Catch ex As Exception
            RetVal = False
            ConfigWritter.WriteLog(LOG_ERROR, "<Server Config Class - Restore Default Config> Error : " & ex.Message)
            Throw ex
        Finally
            If fs IsNot Nothing Then fs.Close()
            ConfigWritter.Close()
        End Try
        Return RetVal
    End Function

    ''' <summary>
    ''' Loads, changes one property and writes the whole object back. Every other setting is
    ''' preserved only because it was read from the file first.
    ''' </summary>
    Public Function SaveInitial(ByVal FilePath As String, ByVal InitialStartup As Boolean) As Boolean
        'get my current config
        Dim RetVal As Boolean = True
        Dim ServerConfigValue As New ServerConfig.SvrParam

        ' LoadConfigSettings throws instead of returning False when the file cannot be opened or
        ' parsed. Those failures reach the caller as exceptions and are logged only inside
        ' LoadConfigSettings.
        If LoadConfigSettings(FilePath, ServerConfigValue) Then
            ServerConfigValue.InitialStartup = InitialStartup

            Dim ser As New XmlSerializer(ServerConfigValue.GetType)

            ' The stream is opened outside the Try, so a failure to open for writing propagates as
            ' an exception. A failure inside Serialize is caught and turns into a False return
            ' with no log entry.
            Dim fs As New FileStream(FilePath & FName, FileMode.Create)
            Try
                ser.Serialize(fs, ServerConfigValue)
            Catch ex As Exception
                RetVal = False
            Finally
                ' fs is always assigned at this point because it is created before the Try.
                fs.Close()
            End Try

        Else
            RetVal = False
            Dim Err As New cLogWritter
            Err.WriteLog(LOG_ERROR, "<Server Config Class - Save Initial> Error : Unable to save initial startup value")
            Err.Close()
        End If
        Return RetVal
    End Function

    ''' <summary>
    ''' This uses the same load, modify and write sequence as SaveInitial, changing only
    ''' DatabasePath.
    ''' </summary>
    Public Function SaveDatabasePath(ByVal FilePath As String, ByVal DatabasePath As String) As Boolean
        'get my current config
        Dim RetVal As Boolean = True
        Dim ServerConfigValue As New ServerConfig.SvrParam

        If LoadConfigSettings(FilePath, ServerConfigValue) Then
            ServerConfigValue.DatabasePath = DatabasePath

            Dim ser As New XmlSerializer(ServerConfigValue.GetType)

            ' Errors split the same way as in SaveInitial: open failures throw and serialize
            ' failures return False.
            Dim fs As New FileStream(FilePath & FName, FileMode.Create)
            Try
                ser.Serialize(fs, ServerConfigValue)
            Catch ex As Exception
                RetVal = False
            Finally
                fs.Close()
            End Try

        Else
            RetVal = False
            Dim Err As New cLogWritter
            Err.WriteLog(LOG_ERROR, "<Server Config Class - Save Database Path> Error : Unable to save database path location")
            Err.Close()
        End If
        Return RetVal
    End Function

    ''' <summary>
    ''' The arguments come in positional groups of eight: ports, then bauds, poll timeouts, read
    ''' timeouts and send times, each for buses 1 to 8. The 32 Integer arguments share one type, so
    ''' a shifted argument still compiles and is saved to another setting.
    ''' </summary>
    Public Function SaveBusSettings(ByVal FilePath As String, ByVal Port1 As String, ByVal Port2 As String, ByVal Port3 As String, ByVal Port4 As String, ByVal Port5 As String, ByVal Port6 As String, ByVal Port7 As String, ByVal Port8 As String, ByVal Baud1 As Integer, ByVal Baud2 As Integer, ByVal Baud3 As Integer, ByVal Baud4 As Integer, ByVal Baud5 As Integer, ByVal Baud6 As Integer, ByVal Baud7 As Integer, ByVal Baud8 As Integer, ByVal PollTO1 As Integer, ByVal PollTO2 As Integer, ByVal PollTO3 As Integer, ByVal PollTO4 As Integer, ByVal PollTO5 As Integer, ByVal PollTO6 As Integer, ByVal PollTO7 As Integer, ByVal PollTO8 As Integer, ByVal ReadTO1 As Integer, ByVal ReadTO2 As Integer, ByVal ReadTO3 As Integer, ByVal ReadTO4 As Integer, ByVal ReadTO5 As Integer, ByVal ReadTO6 As Integer, ByVal ReadTO7 As Integer, ByVal ReadTO8 As Integer, ByVal SendTime1 As Integer, ByVal SendTime2 As Integer, ByVal SendTime3 As Integer, ByVal SendTime4 As Integer, ByVal SendTime5 As Integer, ByVal SendTime6 As Integer, ByVal SendTime7 As Integer, ByVal SendTime8 As Integer) As Boolean
        Dim RetVal As Boolean = True
        ' From here on, ServerConfig inside this method names this local object, not the enclosing
        ' class.
        Dim ServerConfig As New ServerConfig.SvrParam
        ' The serializer is built from the fresh object before loading; the type is SvrParam
        ' either way.
        Dim ser As New XmlSerializer(ServerConfig.GetType)

        Dim fs As FileStream = Nothing
        ' All forty bus values are replaced from the arguments, so a caller must pass every bus,
        ' including buses it does not mean to change. The non-bus settings keep their loaded
        ' values.
        If LoadConfigSettings(FilePath, ServerConfig) Then
            With ServerConfig
                .Bus1Port = Port1
                .Bus2Port = Port2
                .Bus3Port = Port3
                .Bus4Port = Port4
                .Bus5Port = Port5
                .Bus6Port = Port6
                .Bus7Port = Port7
                .Bus8Port = Port8
                .Bus1Baud = Baud1
                .Bus2Baud = Baud2
                .Bus3Baud = Baud3
                .Bus4Baud = Baud4
                .Bus5Baud = Baud5
                .Bus6Baud = Baud6
                .Bus7Baud = Baud7
                .Bus8Baud = Baud8
                .Bus1PollTimeout = PollTO1
                .Bus2PollTimeout = PollTO2
                .Bus3PollTimeout = PollTO3
                .Bus4PollTimeout = PollTO4
                .Bus5PollTimeout = PollTO5
                .Bus6PollTimeout = PollTO6
                .Bus7PollTimeout = PollTO7
                .Bus8PollTimeout = PollTO8
                .Bus1ReadTimeout = ReadTO1
                .Bus2ReadTimeout = ReadTO2
                .Bus3ReadTimeout = ReadTO3
                .Bus4ReadTimeout = ReadTO4
                .Bus5ReadTimeout = ReadTO5
                .Bus6ReadTimeout = ReadTO6
                .Bus7ReadTimeout = ReadTO7
                .Bus8ReadTimeout = ReadTO8
                .Bus1SendTime = SendTime1
                .Bus2SendTime = SendTime2
                .Bus3SendTime = SendTime3
                .Bus4SendTime = SendTime4
                .Bus5SendTime = SendTime5
                .Bus6SendTime = SendTime6
                .Bus7SendTime = SendTime7
                .Bus8SendTime = SendTime8
            End With

            Try
                ' Unlike SaveInitial, the stream is opened inside the Try here, so a failure to
                ' open for writing returns False instead of throwing.
                fs = New FileStream(FilePath & FName, FileMode.Create)
                ser.Serialize(fs, ServerConfig)
            Catch ex As Exception
                RetVal = False
            Finally
                If fs IsNot Nothing Then fs.Close()
            End Try
        Else
            RetVal = False
            Dim Err As New cLogWritter
            Err.WriteLog(LOG_ERROR, "<Server Config Class - Save Bus Settings> Error : Unable to save bus settings")
            Err.Close()
        End If
        Return RetVal
    End Function

    ''' <summary>
    ''' Each Load wrapper reads the whole file and copies out only its own values through ByRef
    ''' arguments. A load failure throws before any assignment, so the caller's variables are left
    ''' unchanged.
    ''' </summary>
    Public Function LoadInitialStartupValue(ByVal FilePath As String, ByRef InitialStartup As Boolean) As Boolean
        Dim RetVal As Boolean = True
        Dim ServerConfigValue As New ServerConfig.SvrParam

        If LoadConfigSettings(FilePath, ServerConfigValue) Then
            InitialStartup = ServerConfigValue.InitialStartup
        Else
            RetVal = False
            Dim Err As New cLogWritter
            Err.WriteLog(LOG_ERROR, "<Server Config Class - Load Initial Startup Value> Error : Unable to load initial startup value")
            Err.Close()
        End If
        Return RetVal
    End Function

    ''' <summary>
    ''' This class can load AutoSaveDebugLog but has no function that saves it.
    ''' </summary>
    Public Function LoadAutoSaveDebugLogValue(ByVal FilePath As String, ByRef AutoSaveDebugLog As Boolean) As Boolean
        Dim RetVal As Boolean = True
        Dim ServerConfigValue As New ServerConfig.SvrParam

        If LoadConfigSettings(FilePath, ServerConfigValue) Then
            AutoSaveDebugLog = ServerConfigValue.AutoSaveDebugLog
        Else
            RetVal = False
            Dim Err As New cLogWritter
            Err.WriteLog(LOG_ERROR, "<Server Config Class - Load Save Debug Log Value> Error : Unable to load Save Debug Log value")
            Err.Close()
        End If
        Return RetVal
    End Function

    ''' <summary>
    ''' Returns DatabasePath as stored. After CreateConfigFile or RestoreDefaultConfig this is
    ''' "(local)\SQLEXPRESS".
    ''' </summary>
    Public Function LoadDatabasePath(ByVal FilePath As String, ByRef DatabasePath As String) As Boolean
        Dim RetVal As Boolean = True
        Dim ServerConfigValue As New ServerConfig.SvrParam

        If LoadConfigSettings(FilePath, ServerConfigValue) Then
            DatabasePath = ServerConfigValue.DatabasePath
        Else
            RetVal = False
            Dim Err As New cLogWritter
            Err.WriteLog(LOG_ERROR, "<Server Config Class - Load Database Path> Error : Unable to load database path")
            Err.Close()
        End If
        Return RetVal
    End Function

    ''' <summary>
    ''' The outputs follow the same positional order as SaveBusSettings, so values read here can be
    ''' passed back to it in the same order.
    ''' </summary>
    Public Function LoadBusConfiguration(ByVal FilePath As String, ByRef Port1 As String, ByRef Port2 As String, ByRef Port3 As String, ByRef Port4 As String, ByRef Port5 As String, ByRef Port6 As String, ByRef Port7 As String, ByRef Port8 As String, ByRef Baud1 As Integer, ByRef Baud2 As Integer, ByRef Baud3 As Integer, ByRef Baud4 As Integer, ByRef Baud5 As Integer, ByRef Baud6 As Integer, ByRef Baud7 As Integer, ByRef Baud8 As Integer, ByRef PollTO1 As Integer, ByRef PollTO2 As Integer, ByRef PollTO3 As Integer, ByRef PollTO4 As Integer, ByRef PollTO5 As Integer, ByRef PollTO6 As Integer, ByRef PollTO7 As Integer, ByRef PollTO8 As Integer, ByRef ReadTO1 As Integer, ByRef ReadTO2 As Integer, ByRef ReadTO3 As Integer, ByRef ReadTO4 As Integer, ByRef ReadTO5 As Integer, ByRef ReadTO6 As Integer, ByRef ReadTO7 As Integer, ByRef ReadTO8 As Integer, ByRef SendTime1 As Integer, ByRef SendTime2 As Integer, ByRef SendTime3 As Integer, ByRef SendTime4 As Integer, ByRef SendTime5 As Integer, ByRef SendTime6 As Integer, ByRef SendTime7 As Integer, ByRef SendTime8 As Integer) As Boolean
        Dim RetVal As Boolean = True
        Dim ServerConfig As New ServerConfig.SvrParam

        If LoadConfigSettings(FilePath, ServerConfig) Then
            With ServerConfig
                Port1 = .Bus1Port
                Port2 = .Bus2Port
                Port3 = .Bus3Port
                Port4 = .Bus4Port
                Port5 = .Bus5Port
                Port6 = .Bus6Port
                Port7 = .Bus7Port
                Port8 = .Bus8Port
                Baud1 = .Bus1Baud
                Baud2 = .Bus2Baud
                Baud3 = .Bus3Baud
                Baud4 = .Bus4Baud
                Baud5 = .Bus5Baud
                Baud6 = .Bus6Baud
                Baud7 = .Bus7Baud
                Baud8 = .Bus8Baud
                PollTO1 = .Bus1PollTimeout
                PollTO2 = .Bus2PollTimeout
                PollTO3 = .Bus3PollTimeout
                PollTO4 = .Bus4PollTimeout
                PollTO5 = .Bus5PollTimeout
                PollTO6 = .Bus6PollTimeout
                PollTO7 = .Bus7PollTimeout
                PollTO8 = .Bus8PollTimeout
                ReadTO1 = .Bus1ReadTimeout
                ReadTO2 = .Bus2ReadTimeout
                ReadTO3 = .Bus3ReadTimeout
                ReadTO4 = .Bus4ReadTimeout
                ReadTO5 = .Bus5ReadTimeout
                ReadTO6 = .Bus6ReadTimeout
                ReadTO7 = .Bus7ReadTimeout
                ReadTO8 = .Bus8ReadTimeout
                SendTime1 = .Bus1SendTime
                SendTime2 = .Bus2SendTime
                SendTime3 = .Bus3SendTime
                SendTime4 = .Bus4SendTime
                SendTime5 = .Bus5SendTime
                SendTime6 = .Bus6SendTime
                SendTime7 = .Bus7SendTime
                SendTime8 = .Bus8SendTime
            End With
        Else
            RetVal = False
            Dim Err As New cLogWritter
            Err.WriteLog(LOG_ERROR, "<Server Config Class - Load Bus Configuration> Error : Unable to load bus configuration value")
            Err.Close()
        End If
        Return RetVal
    End Function

    ''' <summary>
    ''' Both setting arguments are ByRef but are only read. The export path is stored exactly as
    ''' passed.
    ''' </summary>
    Public Function SaveExportAttdTransaction(ByVal FilePath As String, ByRef ExportAttdTransaction As Boolean, ByRef PathSaveExportAttdTransFile As String) As Boolean
        'get my current config
        Dim RetVal As Boolean = True
        Dim ServerConfigValue As New ServerConfig.SvrParam

        If LoadConfigSettings(FilePath, ServerConfigValue) Then
            ServerConfigValue.ExportAttdTransaction = ExportAttdTransaction
            ServerConfigValue.PathSaveExportAttdTransFile = PathSaveExportAttdTransFile


            Dim ser As New XmlSerializer(ServerConfigValue.GetType)

            ' The stream is opened outside the Try as in SaveInitial: open failures throw and
            ' serialize failures return False.
            Dim fs As New FileStream(FilePath & FName, FileMode.Create)
            Try
                ser.Serialize(fs, ServerConfigValue)
            Catch ex As Exception
                RetVal = False
            Finally
                fs.Close()
            End Try

        Else
            RetVal = False
            Dim Err As New cLogWritter
            Err.WriteLog(LOG_ERROR, "<Server Config Class - Save Export Attd Transaction> Error : Unable to save export attendance transaction config")
            Err.Close()
        End If
        Return RetVal
    End Function

    Public Function SaveCardCommand(ByVal FilePath As String, ByVal EnCardCommand As Boolean, ByVal CardCommandFilePath As String, ByVal CardCommandFileName As String, ByVal CardCommandInterval As Integer) As Boolean
        Dim RetVal As Boolean = True
        Dim ServerConfig As New ServerConfig.SvrParam

        ' The separator is added only when both the path and the file name are non-empty; if
        ' either is empty, the path is stored untouched. Example: "D:\Cmd" with "cmd.txt" is
        ' stored as "D:\Cmd\", so path and name join into "D:\Cmd\cmd.txt", while "D:\Cmd\" is
        ' stored unchanged.
        If (CardCommandFilePath <> "") And (CardCommandFileName <> "") Then
            If Right(Trim(CardCommandFilePath), 1) <> "\" Then
                CardCommandFilePath = CardCommandFilePath & "\"
            End If
        End If

        ' The path is adjusted before loading, so the stored path reflects that step. The four
        ' card command values are then written together over the loaded settings.
        If LoadConfigSettings(FilePath, ServerConfig) Then
            ServerConfig.EnableCardCommand = EnCardCommand
            ServerConfig.PathSaveCardCommand = CardCommandFilePath
            ServerConfig.CardCommandFilename = CardCommandFileName
            ServerConfig.IntCardCommand = CardCommandInterval

            Dim ser As New XmlSerializer(ServerConfig.GetType)

            ' Open failures throw and serialize failures return False, the same split as in
            ' SaveInitial.
            Dim fs As New FileStream(FilePath & FName, FileMode.Create)
            Try
                ser.Serialize(fs, ServerConfig)
            Catch ex As Exception
                RetVal = False
            Finally
                fs.Close()
            End Try
        Else
            RetVal = False
            Dim Err As New cLogWritter
            Err.WriteLog(LOG_ERROR, "<Server Config Class - Save Card Command> Error : Unable to save card command config")
            Err.Close()
        End If
        Return RetVal
    End Function

    Public Function LoadCardCommand(ByVal FilePath As String, ByRef EnCardCommand As Boolean, ByRef CardCommandFilePath As String, ByRef CardCommandFileName As String, ByRef CardCommandInterval As Integer) As Boolean
        Dim RetVal As Boolean = True
        Dim ServerConfigValue As New ServerConfig.SvrParam

        ' CardCommandFilePath comes back with a trailing backslash whenever SaveCardCommand was
        ' given both a path and a file name.
        If LoadConfigSettings(FilePath, ServerConfigValue) Then
            EnCardCommand = ServerConfigValue.EnableCardCommand
            CardCommandFilePath = ServerConfigValue.PathSaveCardCommand
            CardCommandFileName = ServerConfigValue.CardCommandFilename
            CardCommandInterval = ServerConfigValue.IntCardCommand
        Else
            RetVal = False
            Dim Err As New cLogWritter
            Err.WriteLog(LOG_ERROR, "<Server Config Class - Load Card Command> Error : Unable to load Card Command Values")
            Err.Close()
        End If
        Return RetVal
    End Function

    'Load Enable Send By String
    Public Function LoadEnableSendByString(ByVal FilePath As String, ByRef EnSendByString As Integer) As Boolean
        Dim RetVal As Boolean = True
        Dim ServerConfigValue As New ServerConfig.SvrParam

        If LoadConfigSettings(FilePath, ServerConfigValue) Then
            ' The stored Integer is passed through unchanged; both default writers store 0.
            EnSendByString = ServerConfigValue.EnableSendByString
        Else
            RetVal = False
            Dim Err As New cLogWritter
            Err.WriteLog(LOG_ERROR, "<Server Config Class - Load Enable Send By String> Error : Unable to load database path")
            Err.Close()
        End If
        Return RetVal
    End Function

    'Load configuration settings
    Public Function LoadConfigSettings(ByVal FilePath As String, ByRef ConfigParam As ServerConfig.SvrParam) As Boolean
        ' Returns True whenever it returns, because the Catch sets RetVal to False and then
        ' rethrows.
        Dim RetVal As Boolean = True
        ' ConfigParam.GetType needs a non-Nothing argument. This line runs before the Try, so
        ' passing Nothing raises an exception that is not logged. Every caller in this class
        ' passes a new SvrParam.
        Dim ser As New XmlSerializer(ConfigParam.GetType)
        Dim fs As FileStream = Nothing


        Dim ConfigWritter As New cLogWritter
        Try
            ' FileMode.Open requires the file to exist, and a missing file throws and is logged.
            ' CreateConfigFile must therefore have written the file before any load, save or
            ' restore here can succeed.
            fs = New FileStream(FilePath & FName, FileMode.Open)
            ' Deserialize builds a new SvrParam, and ByRef replaces the caller's object with it,
            ' so whatever the passed instance held is discarded. Elements absent from the file
            ' keep the new object's field initializer values.
            ConfigParam = CType(ser.Deserialize(fs), ServerConfig.SvrParam)
        Catch ex As Exception
            RetVal = False
            ConfigWritter.WriteLog(LOG_ERROR, "<Server Config Class - Load Config Settings> Error : " & ex.Message)
            Throw ex
        Finally
            ' The read stream is closed before the save functions reopen the same file with
            ' FileMode.Create. The open for writing in those functions depends on the read handle
            ' already being released.
            If fs IsNot Nothing Then fs.Close()
            ConfigWritter.Close()
        End Try
        Return RetVal
    End Function

End Class
