' Keeps four text fields in one XML file, CPResource.xml, inside a caller-given folder, using
' XmlSerializer over the nested TagResource class. Create and RestoreToDefault write every field
' empty and Load reads the fields back. Save reads the file and then rewrites it with new values,
' so the file must already exist. Each write replaces the whole file, and write errors are logged
' and then rethrown.
Imports System.Xml
Imports System.Xml.Serialization
Imports System.IO

Public Class CPTagResource
    ''' <summary>
    ''' Starts with a backslash because it is joined to FilePath by plain concatenation, so callers
    ''' pass a folder path without a trailing separator.
    ''' </summary>
    Private Const Filename As String = "\CPResource.xml"
    Dim Log As New clsLogs.clsLogs
    Public Class TagResource
        Public Property Personnel As String
        Public Property Staff As String
        Public Property Position As String
        Public Property Department As String
    End Class
    Public Function CreateCPTagResource(ByVal FilePath As String) As Boolean
        ' Returns True whenever it returns at all; a failure reaches the caller as the rethrown
        ' exception rather than as False.
        CreateCPTagResource = True
        Dim TagResourceInfo As New TagResource
        TagResourceInfo.Personnel = ""
        TagResourceInfo.Staff = ""
        TagResourceInfo.Position = ""
        TagResourceInfo.Department = ""
        Dim objSerial As XmlSerializer = New XmlSerializer(TagResourceInfo.GetType)
        Dim fs As FileStream = Nothing
        Try
            ' FileMode.Create truncates an existing file, so this also wipes any values saved
            ' earlier.
            fs = New FileStream(FilePath & Filename, FileMode.Create)
            objSerial.Serialize(fs, TagResourceInfo)
        Catch ex As Exception
            Log.WriteErrLog(Log.TypeList.ErrorLog, "CPTagResource - CreateCPTagResource() : " & ex.Message)
            Throw ex
        Finally
            If fs IsNot Nothing Then
                fs.Close()
                fs.Dispose()
            End If
        End Try
    End Function
    Public Function LoadCPResource(ByVal FilePath As String) As TagResource
        Dim TagResourceInfo As New TagResource
        Dim objSerial As XmlSerializer = New XmlSerializer(TagResourceInfo.GetType)
        ' The file is opened before the Try, so a missing or locked file throws straight to the
        ' caller without being logged.
        Dim fs As New FileStream(FilePath & Filename, FileMode.Open)
        Try
            Dim settings As New XmlReaderSettings
            ' Refusing DTDs and clearing the resolver keep the reader from expanding or fetching
            ' entities declared in the file.
            settings.DtdProcessing = DtdProcessing.Prohibit
            settings.XmlResolver = Nothing
            Using reader As XmlReader = XmlReader.Create(fs, settings)
                TagResourceInfo = CType(objSerial.Deserialize(reader), TagResource)
            End Using
        Catch ex As Exception
            ' Parse errors are swallowed here, so the caller gets the fresh TagResource, whose
            ' properties are all Nothing rather than empty strings.
            Log.WriteErrLog(Log.TypeList.ErrorLog, "CPTagResource - LoadCPResource() : " & ex.Message)
        Finally
            fs.Close()
            fs.Dispose()
        End Try
        Return TagResourceInfo
    End Function

    ''' <summary>
    ''' The parameters list Department before Position, unlike the property order in TagResource.
    ''' </summary>
    Public Function SaveCPResource(ByVal FilePath As String, ByVal Personnel As String, ByVal Staff As String, ByVal Department As String, ByVal Position As String) As Boolean
        SaveCPResource = True
        ' Because it loads first, Save throws if the file does not exist yet, and all four loaded
        ' values are then overwritten. Load closes its stream before this method reopens the file.
        Dim Resource As TagResource = LoadCPResource(FilePath)
        Resource.Personnel = Personnel
        Resource.Staff = Staff
        Resource.Department = Department
        Resource.Position = Position
        Dim objSerial As XmlSerializer = New XmlSerializer(Resource.GetType)
        Dim fs As FileStream = Nothing
        Try
            fs = New FileStream(FilePath & Filename, FileMode.Create)
            objSerial.Serialize(fs, Resource)
        Catch ex As Exception
            Log.WriteErrLog(Log.TypeList.ErrorLog, "CPTagResource - SaveCPResource() : " & ex.Message)
            Throw ex
        Finally
            If fs IsNot Nothing Then
                fs.Close()
                fs.Dispose()
            End If
        End Try
    End Function
    Public Function RestoreToDefault(ByVal FilePath As String) As Boolean
        ' Writes the same all-empty content as CreateCPTagResource.
        RestoreToDefault = True
        Dim DefaultTagResource As New TagResource
        DefaultTagResource.Personnel = ""
        DefaultTagResource.Staff = ""
        DefaultTagResource.Department = ""
        DefaultTagResource.Position = ""
        Dim objSerial As XmlSerializer = New XmlSerializer(DefaultTagResource.GetType)
        Dim fs As FileStream = Nothing
        Try
            fs = New FileStream(FilePath & Filename, FileMode.Create)
            objSerial.Serialize(fs, DefaultTagResource)
        Catch ex As Exception
            Log.WriteErrLog(Log.TypeList.ErrorLog, "CPTagResource - RestoreToDefault() : " & ex.Message)
            Throw ex
        Finally
            If fs IsNot Nothing Then
                fs.Close()
                fs.Dispose()
            End If
        End Try
    End Function

End Class
