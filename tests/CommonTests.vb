Imports System.Data.SqlClient
Imports System.IO

' Runs against the stand-ins in stubs/, started as the README says (sqlserver.py with seed.sql, activation.py).
Public Class CommonTests

    Const Server As String = "127.0.0.1"
    Const User As String = "sa"
    Const Password As String = "demo"
    Shared ReadOnly Demo As String = Common.NameToDb("Demo")
    ''' <summary>
    ''' Built like the module's private parser folder, so the tests can read and check the .dll
    ''' files that InstallFile writes and RemoveFile deletes.
    ''' </summary>
    Shared ReadOnly ParserFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "/InsERT/InsERT GT/Parsery/"

    ''' <summary>
    ''' Writes the content to a new temp file and returns it as a file URI, which
    ''' WebClient.DownloadData in InstallFile fetches like any download; Source("old") gives a URI
    ''' whose download is the three bytes of "old".
    ''' </summary>
    Private Shared Function Source(content As String) As String
        Dim file As String = Path.GetTempFileName()
        IO.File.WriteAllText(file, content)
        Return New Uri(file).AbsoluteUri
    End Function

    <Fact>
    Sub DatabaseNamesAndPodmiotNamesConvertBothWays()
        ' Each direction only adds or strips the fixed prefix, so each undoes the other; DbToName
        ' cuts by the prefix length without checking it, which is why GetDatabases tests
        ' StartsWith first.
        Assert.Equal("Demo", Common.DbToName(Common.NameToDb("Demo")))
        Assert.Equal("INSERT_GT_Demo", Common.NameToDb(Common.DbToName("INSERT_GT_Demo")))
    End Sub

    <Fact>
    Sub ListsOnlyThePodmiotDatabasesByName()
        ' The order comes from ORDER BY name in the query, and databases without the prefix are
        ' dropped, so only the prefixed ones appear, with the prefix stripped.
        Assert.Equal({"Demo", "Hurtownia"}, Common.GetDatabases(Server, User, Password, False))
    End Sub

    <Fact>
    Sub AWrongPasswordIsRefused()
        ' Query lets the SqlException from Fill pass to the caller, unlike AskServer, which turns
        ' its WebException into "".
        Assert.Throws(Of SqlException)(Function() Common.GetDatabases(Server, User, "wrong", False))
    End Sub

    <Fact>
    Sub LogInReadsThePodmiotsNipAndItsParsers()
        ' GetNIP reads the first row of the adr_Id = 1 query.
        Assert.Equal("1234563218", Common.GetNIP(Server, Demo, User, Password, False))
        Dim parsers As DataTable = Common.GetInstalledParsers(Server, Demo, User, Password, False)
        Assert.Equal({"Id", "Name", "ProgId"}, parsers.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))
        Assert.Contains(parsers.Rows.Cast(Of DataRow), Function(r) r("ProgId").ToString() = "BankDemo.Parser")
    End Sub

    <Fact>
    Sub TheActivationServerStandInRefusesReadInstallAndUpdate()
        Assert.Equal("NOTFOUND", Common.AskServer("key=ABC-123"))
        Assert.Equal("NOTFOUND", Common.AskServer("key=ABC-123&unit=PC&nip=1234563218"))
        Assert.Equal("NOTFOUND", Common.AskServer("id=BankDemo.Parser&unit=PC&nip=1234563218"))
    End Sub

    <Fact>
    Sub NoAnswerFromTheActivationServerGivesAnEmptyAnswer()
        ' My.Settings is shared by every test, so the URL is saved and restored in Finally;
        ' nothing answers on port 9, so UploadString throws a WebException and AskServer returns
        ' "".
        Dim saved As Object = Global.ParserInstaller.My.Settings("ServerUrl")
        Global.ParserInstaller.My.Settings("ServerUrl") = "http://127.0.0.1:9/"
        Try
            Assert.Equal("", Common.AskServer("key=ABC-123"))
        Finally
            Global.ParserInstaller.My.Settings("ServerUrl") = saved
        End Try
    End Sub

    ' What Install and Remove do once the activation server has given a good answer.
    <Fact>
    Sub InstallThenRemoveAParser()
        ' Laid out like an activation answer: InstallSQL takes the name from index 3 and the
        ' ProgId from index 4, and the file source is put at index 6.
        Dim lines As String() = {"", "1234563218", "", "Bank Testowy", "BankTestowy.Parser", "", Source("parser")}
        Assert.False(Common.CheckExistsSQL(Server, Demo, User, Password, False, lines(4)))
        Assert.True(Common.InstallFile(lines(6), lines(4)))
        Common.InstallSQL(Server, Demo, User, Password, False, lines)
        Assert.True(Common.CheckExistsSQL(Server, Demo, User, Password, False, lines(4)))
        Assert.Equal("parser", File.ReadAllText(ParserFolder & "BankTestowy.Parser.dll"))

        Dim row As DataRow = Common.GetInstalledParsers(Server, Demo, User, Password, False).Select("ProgId = 'BankTestowy.Parser'")(0)
        Assert.Equal("Bank Testowy", row("Name"))
        ' The file and the hb_Parser row are removed by separate calls, so both are checked
        ' afterwards.
        Common.RemoveFile(row("ProgId").ToString())
        Common.RemoveSQL(Server, Demo, User, Password, False, row("Id"))
        Assert.False(File.Exists(ParserFolder & "BankTestowy.Parser.dll"))
        Assert.False(Common.CheckExistsSQL(Server, Demo, User, Password, False, lines(4)))
    End Sub

    <Fact>
    Sub UpdateReplacesTheFileAndAFailedDownloadKeepsIt()
        Common.InstallFile(Source("old"), "BankUpdate.Parser")
        Assert.True(Common.InstallFile(Source("new"), "BankUpdate.Parser"))
        Assert.Equal("new", File.ReadAllText(ParserFolder & "BankUpdate.Parser.dll"))
        ' DownloadData throws before WriteAllBytes runs, so the file written at the previous step
        ' keeps its "new" content, as the next line checks.
        Assert.ThrowsAny(Of Exception)(Function() Common.InstallFile(New Uri(Path.GetTempPath() & "missing.dll").AbsoluteUri, "BankUpdate.Parser"))
        Assert.Equal("new", File.ReadAllText(ParserFolder & "BankUpdate.Parser.dll"))
        Common.RemoveFile("BankUpdate.Parser")
    End Sub
End Class
