Imports System.Data.SqlClient
Imports System.IO
Imports System.Net

Module Common

    ' A podmiot's database on the SQL Server is its name behind this prefix.
    Private Const DatabasePrefix As String = "INSERT_GT_"

    Function DbToName(database As String) As String
        Return database.Substring(DatabasePrefix.Length)
    End Function

    Function NameToDb(name As String) As String
        Return DatabasePrefix & name
    End Function

    ''' <summary>
    ''' Runs one SQL statement with its parameters and returns what it selects (an empty table
    ''' for a statement that selects nothing).
    ''' </summary>
    Private Function Query(server As String, database As String, username As String, password As String, winAuth As Boolean,
                           sql As String, ParamArray parameters() As SqlParameter) As DataTable
        Dim builder As New SqlConnectionStringBuilder()
        builder.DataSource = server
        builder.InitialCatalog = database
        If winAuth Then
            builder.IntegratedSecurity = True
        Else
            builder.UserID = username
            builder.Password = password
        End If
        Dim table As New DataTable()
        Using connection As New SqlConnection(builder.ConnectionString), command As New SqlCommand(sql, connection)
            command.Parameters.AddRange(parameters)
            Using adapter As New SqlDataAdapter(command)
                adapter.Fill(table)
            End Using
        End Using
        Return table
    End Function

    Function GetDatabases(server As String, username As String, password As String, winAuth As Boolean) As List(Of String)
        Dim names As New List(Of String)
        For Each row As DataRow In Query(server, "", username, password, winAuth, "SELECT name FROM sys.databases ORDER BY name").Rows
            Dim database As String = row("name").ToString()
            If database.StartsWith(DatabasePrefix) Then names.Add(DbToName(database))
        Next
        Return names
    End Function

    ' The podmiot's own address is the first one in its address book.
    Function GetNIP(server As String, database As String, username As String, password As String, winAuth As Boolean) As String
        Return Query(server, database, username, password, winAuth, "SELECT adr_NIP FROM adr__Ewid WHERE adr_Id = 1").Rows(0)(0).ToString()
    End Function

    Function GetInstalledParsers(server As String, database As String, username As String, password As String, winAuth As Boolean) As DataTable
        Return Query(server, database, username, password, winAuth, "SELECT Id, Name, ProgId FROM hb_Parser ORDER BY Name")
    End Function

    Function CheckExistsSQL(server As String, database As String, username As String, password As String, winAuth As Boolean, progId As String) As Boolean
        Return Query(server, database, username, password, winAuth, "SELECT COUNT(*) FROM hb_Parser WHERE ProgId = @progId",
                     New SqlParameter("@progId", progId)).Rows(0)(0) > 0
    End Function

    ''' <summary>
    ''' Adds the parser from the activation server's answer: its name is line 3, its ProgId line 4.
    ''' </summary>
    Sub InstallSQL(server As String, database As String, username As String, password As String, winAuth As Boolean, lines As String())
        Query(server, database, username, password, winAuth, "INSERT INTO hb_Parser (Name, ProgId) VALUES (@name, @progId)",
              New SqlParameter("@name", lines(3)), New SqlParameter("@progId", lines(4)))
    End Sub

    Sub RemoveSQL(server As String, database As String, username As String, password As String, winAuth As Boolean, id As Integer)
        Query(server, database, username, password, winAuth, "DELETE FROM hb_Parser WHERE Id = @id", New SqlParameter("@id", id))
    End Sub

    ''' <summary>
    ''' Posts the URL-encoded query to the activation server and returns its answer, or "" when
    ''' no answer comes.
    ''' </summary>
    Function AskServer(query As String) As String
        Try
            Using client As New WebClient()
                client.Encoding = Text.Encoding.UTF8
                client.Headers(HttpRequestHeader.ContentType) = "application/x-www-form-urlencoded"
                Return client.UploadString(My.Settings.ServerUrl, query)
            End Using
        Catch ex As WebException
            Return ""
        End Try
    End Function

    Private ReadOnly ParserFolder As String =
        Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\InsERT\InsERT GT\Parsery\"

    Private Function ParserFile(progId As String) As String
        Return ParserFolder & progId & ".dll"
    End Function

    ''' <summary>
    ''' Downloads the parser's file, replacing an older one only once the whole file has come.
    ''' </summary>
    Function InstallFile(source As String, progId As String) As Boolean
        Dim target As String = ParserFile(progId)
        Using client As New WebClient()
            Dim data As Byte() = client.DownloadData(source)
            Directory.CreateDirectory(ParserFolder)
            File.WriteAllBytes(target, data)
        End Using
        Return File.Exists(target)
    End Function

    Sub RemoveFile(progId As String)
        Dim target As String = ParserFile(progId)
        If File.Exists(target) Then File.Delete(target)
    End Sub
End Module
