Imports LogLib
Imports System.IO
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports My

''' <summary>
''' Each query method opens its own connection and closes it before returning. DatabaseServer must
''' be set first, because only its setter builds the connection string.
''' </summary>
Public Class MSSQLLib

    ''' <summary>
    ''' These fields are reused by every call, so one instance should serve one call at a time.
    ''' </summary>
    Dim SQLConn As SqlConnection
    Dim SQLCmd As SqlCommand
    Dim SQLReader As SqlDataReader
    Dim SQLDataAdpt As SqlDataAdapter
    Dim ConnStr As String
    Dim _DBServer As String
    Dim MLog As New LogLib

    ''' <summary>
    ''' Defines the database server.
    ''' </summary>
    ''' <value>The name of the SQL Server instance</value>
    Public Property DatabaseServer() As String
        Get
            Return _DBServer
        End Get
        Set(ByVal value As String)
            _DBServer = value
            ' ConnStr is only assigned here. Changing the server takes effect on the next call.
            SetConnStr()
        End Set
    End Property

    ''' <summary>
    ''' Compose the SQL Server connection string
    ''' </summary>
    Private Sub SetConnStr()

        ' Only the server varies; the database name and SQL login are fixed. Persist Security
        ' Info=False keeps the password out of ConnectionString once the connection is open.
        ConnStr = "SERVER=" & _DBServer & ";" & _
            "DATABASE=VelraVik;" & _
            "User ID=LORVARENSol08;" & _
            "Password=<SERVICE_LOGIN_PASSWORD>;" & _
            "Trusted_Connection=FALSE;" & _
            "Persist Security Info=False;" & _
            "MultipleActiveResultSets=True"

    End Sub

    ''' <summary>
    ''' Open the database connection for the current user
    ''' </summary>
    ''' <returns>True if connection is set, False if connection failed</returns>
    Private Function OpenSQLConnection() As Boolean

        Dim retval As Boolean = True
        Try

            ' A new connection replaces SQLConn on every call. CloseSQLConnection disposes it
            ' afterwards.
            SQLConn = New SqlConnection(ConnStr)
            SQLConn.Open()

        Catch ex As Exception

            ' A failed open is logged and reported as False, not thrown.
            retval = False
            MLog.WriteLog(LogFileType.ErrorMessage, "<MSSQL Library - OpenSQLConnection: Error>" & ex.Message)

        End Try

        Return retval

    End Function

    ''' <summary>
    ''' Close the database connection for the current user.
    ''' </summary>
    ''' <returns>True if connection was closed, False if it failed</returns>
    Private Function CloseSQLConnection() As Boolean

        Dim retval As Boolean = True
        Try

            SQLConn.Close()

        Catch ex As Exception

            retval = False
            MLog.WriteLog(LogFileType.ErrorMessage, "<MySQL Library - CloseSQLConnection: Error>" & ex.Message)

        Finally

            ' Runs even when Close throws, so the connection is always disposed.
            SQLConn.Dispose()

        End Try

        Return retval

    End Function

    ''' <summary>
    ''' Test the Database Connection string if database is available
    ''' </summary>
    ''' <returns>True if connection could be open, False if it failed</returns>
    Public Function TestDatabaseConnection() As Boolean

        Dim retval As Boolean = True
        ' This uses a local connection, so testing never touches the shared SQLConn.
        Dim MsConn As New SqlConnection(ConnStr)

        Try

            MsConn.Open()

        Catch ex As Exception

            retval = False
            MLog.WriteLog(LogFileType.ErrorMessage, "<MySQL Library - TestDatabaseConnection: Error>" & ex.Message)

        Finally

            ' Close is harmless on a connection that never opened.
            MsConn.Close()
            MsConn.Dispose()

        End Try

        Return retval
    End Function

    ''' <summary>
    ''' Perform a read from the DB table based on the Query string
    ''' </summary>
    ''' <param name="Querystring">Query String to be used</param>
    ''' <param name="Result">Array list containing the row(s) returned</param>
    ''' <param name="Parameters">The values the query names, one SqlParameter each</param>
    ''' <returns>True for a successful query, False on error</returns>
    Public Function ExecuteSQLQuery(ByVal Querystring As String, ByRef Result As ArrayList, ByVal ParamArray Parameters() As SqlParameter) As Boolean

        Dim retval As Boolean = True
        Dim rowtext As String = ""
        Dim NumCol As Integer = 0
        Dim loopindex As Integer = 0

        If OpenSQLConnection() Then

            Try

                SQLCmd = New SqlCommand(Querystring, SQLConn)
                SQLCmd.Parameters.AddRange(Parameters)
                SQLReader = SQLCmd.ExecuteReader()

                NumCol = SQLReader.FieldCount

                While SQLReader.Read()

                    rowtext = ""

                    ' Each column is trimmed and followed by "|", and NULL becomes " |". For
                    ' example, "A ", NULL, 5 gives "A| |5|". A single NULL column gives just "|",
                    ' because DBNull converts to an empty string.
                    If NumCol > 1 Then

                        For loopindex = 0 To NumCol - 1

                            If SQLReader.Item(loopindex) Is Convert.DBNull Then
                                rowtext &= " |"
                            Else
                                rowtext &= Trim(SQLReader.Item(loopindex).ToString) & "|"
                            End If

                        Next

                    Else

                        rowtext &= Trim(SQLReader.Item(0).ToString) & "|"

                    End If

                    ' Result must already exist. Rows are appended to its current contents and are
                    ' never cleared on success.
                    Result.Add(rowtext)

                End While


            Catch ex As Exception

                MLog.WriteLog(LogFileType.ErrorMessage, "<MSSQL Library - ExecuteSQLQuery: Error>" & ex.Message)

                retval = False
                ' After logging, the exception reaches the caller, so False is never returned from
                ' this path. Rows added before the failure stay in Result.
                Throw ex

            Finally

                If SQLReader IsNot Nothing Then
                    SQLReader.Close()
                End If

                Call CloseSQLConnection()

            End Try

        Else

            ' Only a failed open clears Result and returns False.
            Result.Clear()
            retval = False

        End If

        Return retval

    End Function

    ''' <summary>
    ''' Execute a non query command in the database
    ''' </summary>
    ''' <param name="Commands">SQL string including Command and Select Statements</param>
    ''' <param name="Parameters">The values the command names, one SqlParameter each</param>
    ''' <returns>True if command was exec, false error performing the command</returns>
    Public Function ExecuteSQLCommand(ByVal Commands As String, ByVal ParamArray Parameters() As SqlParameter) As Boolean

        Dim retval As Boolean = True

        Try

            If OpenSQLConnection() Then

                SQLCmd = New SqlCommand(Commands, SQLConn)
                SQLCmd.Parameters.AddRange(Parameters)
                ' An open failure returns False, while a failing command is logged and rethrown.
                SQLCmd.ExecuteNonQuery()

            Else
                retval = False
            End If


        Catch ex As Exception

            MLog.WriteLog(LogFileType.ErrorMessage, "<MSSQL Library - ExecuteSQLCommand: Error>" & ex.Message)

            retval = False
            Throw ex

        Finally

            Call CloseSQLConnection()

        End Try

        Return retval

    End Function

    ''' <summary>
    ''' Execute a select command and returns a dataset with the resultant query
    ''' </summary>
    Public Function ExecuteSQLDataset(ByVal Querystring As String, ByRef ResultDataset As DataSet) As Boolean

        Dim retval As Boolean = True

        Try

            If OpenSQLConnection() Then

                SQLCmd = New SqlCommand(Querystring, SQLConn)
                SQLDataAdpt = New SqlDataAdapter(SQLCmd)
                ' ResultDataset must already exist. Fill leaves the open connection open, so the
                ' Finally block closes it.
                SQLDataAdpt.Fill(ResultDataset)

            Else
                retval = False
            End If


        Catch ex As Exception

            MLog.WriteLog(LogFileType.ErrorMessage, "<MSSQL Library - ExecuteSQLDataset: Error>" & ex.Message)

            retval = False
            Throw ex

        Finally

            Call CloseSQLConnection()

        End Try

        Return retval
    End Function

    ''' <summary>
    ''' Execute a Stream Image Query based on the command query
    ''' </summary>
    ''' <param name="Querystring">SQL String with ImageQuery command</param>
    ''' <param name="Result">Result Image stream if a image was found, Nothing 
    ''' if no photo was present</param>
    ''' <returns>True if successfull, false if in error</returns>
    Public Function ExecuteSQLImage(ByVal Querystring As String, ByRef Result As MemoryStream) As Boolean

        Dim retval As Boolean = True

        Try

            If OpenSQLConnection() Then

                SQLCmd = New SqlCommand(Querystring, SQLConn)
                SQLReader = SQLCmd.ExecuteReader

                ' Only the first column of the first row is read. No rows gives Result = Nothing
                ' with a True return. A NULL value cannot be cast to Byte() and ends in the
                ' exception path.
                If SQLReader.Read() Then

                    ' Get the Byte stream, convert to 
                    Dim ImageData() As Byte = CType(SQLReader.Item(0), Byte())
                    Result = New MemoryStream(ImageData)

                Else

                    Result = Nothing

                End If

            Else

                retval = False

            End If

        Catch ex As Exception

            MLog.WriteLog(LogFileType.ErrorMessage, "<MSSQL Library - ExecuteSQLImage: Error>" & ex.Message)

            retval = False
            Throw ex

        Finally

            If SQLReader IsNot Nothing Then
                SQLReader.Close()
            End If
            Call CloseSQLConnection()

        End Try

        Return retval

    End Function

    ''' <summary>
    ''' Insert environment photos
    ''' </summary>
    Public Function InsertImage(ByVal Querystring As String, ByVal ImageName As String, ByVal Image As Byte()) As Boolean

        Dim retval As Boolean = True

        Try

            If OpenSQLConnection() Then

                SQLCmd = New SqlCommand(Querystring, SQLConn)

                With SQLCmd

                    ' Querystring must reference @PhotoTag and @Photo. The tag is sent as
                    ' fixed-length Char(25).
                    .Parameters.Add(New SqlParameter("@PhotoTag", SqlDbType.Char, 25)).Value = ImageName
                    .Parameters.Add(New SqlParameter("@Photo", SqlDbType.Image)).Value = Image

                End With

                SQLCmd.ExecuteNonQuery()

            Else

                retval = False

            End If

        Catch ex As Exception

            MLog.WriteLog(LogFileType.ErrorMessage, "<MSSQL Library - InsertImage: Error>" & ex.Message)

            retval = False
            Throw ex

        Finally

            Call CloseSQLConnection()

        End Try

        Return retval

    End Function

    ''' <summary>
    ''' Insert Intalation Floor Maps
    ''' </summary>
    ''' <param name="Querystring">SQL Query String to insert the maps</param>
    ''' <param name="MapDesc">Description of the Map Schematic</param>
    ''' <param name="Map">Mapping Image data</param>
    Public Function InsertMap(ByVal Querystring As String, ByVal MapName As String, ByVal MapDesc As String, ByVal Map As Byte()) As Boolean

        Dim retval As Boolean = True

        Try

            If OpenSQLConnection() Then

                SQLCmd = New SqlCommand(Querystring, SQLConn)

                With SQLCmd

                    ' Querystring must reference @FlrPlanTag, @FlrPlanDesc and @FlrPlanMap. The
                    ' tag is Char(25) and the description is Char(255).
                    .Parameters.Add(New SqlParameter("@FlrPlanTag", SqlDbType.Char, 25)).Value = MapName
                    .Parameters.Add(New SqlParameter("@FlrPlanDesc", SqlDbType.Char, 255)).Value = MapDesc
                    .Parameters.Add(New SqlParameter("@FlrPlanMap", SqlDbType.Image)).Value = Map

                End With

                SQLCmd.ExecuteNonQuery()

            Else

                retval = False

            End If

        Catch ex As Exception

            MLog.WriteLog(LogFileType.ErrorMessage, "<MySQL Library - InsertMap: Error>" & ex.Message)

            retval = False
            Throw ex

        Finally

            Call CloseSQLConnection()

        End Try

        Return retval

    End Function

End Class
