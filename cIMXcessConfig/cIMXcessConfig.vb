' Keeps one customer code in an XML file named IMXcessConfig.xml inside a caller-given folder,
' using XmlSerializer on the nested parameters class. Creating or restoring writes a fresh file
' holding an encrypted default code. Reading deserializes the whole file, and the customer-code
' helpers read or rewrite it through that same load step. Each method recreates the log object
' before it can log an error.
Imports clsLogs
Imports EncryptionLib
Imports System.Xml.Serialization
Imports System.IO

Public Class cIMXcessConfig

    ''' <summary>
    ''' The leading backslash means callers pass a folder without a trailing separator, so "C:\Data"
    ''' becomes "C:\Data\IMXcessConfig.xml".
    ''' </summary>
    Private Const FName As String = "\IMXcessConfig.xml"
    Private mLog As clsLogs.clsLogs
    Private mEncrypt As EncryptionLib
    '===========================================================================================================================
    'Description    : Type of IMXcess Configurations
    '---------------------------------------------------------------------------------
    Public Class IMXConfig_Params
        Public Property CustomerCode As String
    End Class

    Sub New()
        mEncrypt = New EncryptionLib
    End Sub

    ''' <summary>
    ''' FileMode.Create overwrites any existing file, so calling this on a configured folder
    ''' discards the stored code. On failure the message is logged and the exception is rethrown to
    ''' the caller.
    ''' </summary>
    Function CreateConfigFile(ByVal FilePath As String) As Boolean
        Dim ConfigInitial As New IMXConfig_Params
        Dim ConfigFile As New XmlSerializer(ConfigInitial.GetType)
        Dim SerializeHere As FileStream = Nothing
        CreateConfigFile = True
        ConfigInitial.CustomerCode = mEncrypt.EncryptString("999999")
        mLog = New clsLogs.clsLogs
        Try
            SerializeHere = New FileStream(FilePath & FName, FileMode.Create)
            ConfigFile.Serialize(SerializeHere, ConfigInitial)
        Catch ex As Exception
            CreateConfigFile = False
            mLog.WriteErrLog(0, "<IMXConfig: CreateConfigFile> " & ex.Message)
            Throw ex
        Finally
            ' Closing in Finally releases the file handle even when serialization fails, so a
            ' later call can reopen the file.
            If SerializeHere IsNot Nothing Then SerializeHere.Close()
        End Try
    End Function

    ''' <summary>
    ''' Writes the same encrypted default as CreateConfigFile, replacing whatever the file currently
    ''' holds.
    ''' </summary>
    Function RestoreConfigFile(ByVal FilePath As String) As Boolean
        Dim ConfigInitial As New IMXConfig_Params
        Dim ConfigFile As New XmlSerializer(ConfigInitial.GetType)
        Dim SerializeHere As FileStream = Nothing
        RestoreConfigFile = True
        mLog = New clsLogs.clsLogs
        With ConfigInitial
            .CustomerCode = mEncrypt.EncryptString("999999")
        End With

        Try
            SerializeHere = New FileStream(FilePath & FName, FileMode.Create)
            ConfigFile.Serialize(SerializeHere, ConfigInitial)
        Catch ex As Exception
            RestoreConfigFile = False
            mLog.WriteErrLog(0, "<IMXConfig: RestoreConfigFile> " & ex.Message)
            Throw ex
        Finally
            If SerializeHere IsNot Nothing Then SerializeHere.Close()
        End Try
    End Function

    ''' <summary>
    ''' Configurations must not be Nothing on entry, because its runtime type selects the
    ''' serializer. On success it is replaced by the deserialized object. FileMode.Open requires the
    ''' file to exist already.
    ''' </summary>
    Function RetrieveConfigurations(ByVal FilePath As String, ByRef Configurations As IMXConfig_Params) As Boolean
        Dim ConfigFile As New XmlSerializer(Configurations.GetType)
        Dim DeserializeHere As FileStream = Nothing
        RetrieveConfigurations = True

        mLog = New clsLogs.clsLogs
        Try
            DeserializeHere = New FileStream(FilePath & FName, FileMode.Open)
            'Deserialize configuration file
            Configurations = CType(ConfigFile.Deserialize(DeserializeHere), IMXConfig_Params)
        Catch ex As Exception
            RetrieveConfigurations = False
            mLog.WriteErrLog(0, "<IMXConfig: RetrieveConfigurations> " & ex.Message)
            Throw ex
        Finally
            If DeserializeHere IsNot Nothing Then DeserializeHere.Close()
        End Try
    End Function

    ''' <summary>
    ''' Returns the code exactly as stored in the file, with no decryption step. Exceptions raised
    ''' while loading pass straight out of this method.
    ''' </summary>
    Function RetrieveCustomerCode(ByVal FilePath As String, ByRef CustomerCode As String) As Boolean
        Dim Config As New IMXConfig_Params
        RetrieveCustomerCode = True
        If RetrieveConfigurations(FilePath, Config) = True Then
            CustomerCode = Config.CustomerCode
        Else
            RetrieveCustomerCode = False
            mLog = New clsLogs.clsLogs
            mLog.WriteErrLog(0, "<IMXConfig: RetrieveCustomerCode> Failed to load Customer code")
        End If
    End Function

    ''' <summary>
    ''' Loads the file first, so it must already exist. The new value is stored exactly as passed
    ''' in, and then the whole file is rewritten. A failure while writing returns False without
    ''' logging or rethrowing.
    ''' </summary>
    Function UpdateCustomerCode(ByVal FilePath As String, ByVal CustomerCode As String) As Boolean
        Dim Config As New IMXConfig_Params
        Dim ConfigFile As New XmlSerializer(Config.GetType)
        Dim SerializeHere As FileStream = Nothing
        UpdateCustomerCode = True
        If RetrieveConfigurations(FilePath, Config) = True Then
            Config.CustomerCode = CustomerCode
            Try
                SerializeHere = New FileStream(FilePath & FName, FileMode.Create)
                ConfigFile.Serialize(SerializeHere, Config)
            Catch ex As Exception
                UpdateCustomerCode = False
            Finally
                If SerializeHere IsNot Nothing Then SerializeHere.Close()
            End Try
        Else
            UpdateCustomerCode = False
            mLog = New clsLogs.clsLogs
            mLog.WriteErrLog(0, "<IMXconfig: UpdateCustomerCode> Failed to update customer code")
        End If
    End Function
End Class
