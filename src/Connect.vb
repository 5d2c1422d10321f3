' A dialog that collects SQL Server connection details and a database for the caller. On load it
' prefills the server, username and database from an XML settings file under the common
' application data folder. Opening the database list queries Common.GetDatabases with whatever is
' currently typed. Login copies the fields into the public fields and closes with OK, so callers
' read them only after that result.
Imports System.IO
Imports System.Xml

Public Class Connect

    Public Server, Username, Password, Database As String
    Public WinAuth As Boolean = False

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Connect_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Errors here are suppressed, so a failed assignment leaves that control blank and the
        ' rest still run.
        On Error Resume Next

        Dim config As Dictionary(Of String, String) = DiscoverInsertConfig()
        txtDbServer.Text = config("Server")
        txtDbUsername.Text = config("Username")
        selDbDatabase.Text = Common.DbToName(config("Database"))

    End Sub

    ''' <summary>
    ''' Always returns all three keys, empty when the file is missing; an exception is swallowed, so
    ''' values set before it stay filled.
    ''' </summary>
    Function DiscoverInsertConfig()
        Dim config As New Dictionary(Of String, String)
        config.Add("Server", "")
        config.Add("Username", "")
        config.Add("Database", "")

        Try
            Dim configFile As String =
        Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\InsERT\InsERT GT\Subiekt.xml"
            If Not File.Exists(configFile) Then
                Return config
            End If
            Dim xmlDoc As New XmlDocument()
            Dim dsXML As New DataSet()
            xmlDoc.Load(configFile)
            ' The root is re-read through a DataSet so the "startup" element becomes a table whose
            ' first row holds the server and database.
            Dim xmlr As New XmlTextReader(New StringReader(xmlDoc.DocumentElement.OuterXml))

            dsXML.ReadXml(xmlr)
            Dim loginXml As XmlNodeList = xmlDoc.GetElementsByTagName("sql_login")

            config("Server") = dsXML.Tables("startup").Rows(0)("sql_server").ToString()
            config("Username") = loginXml(0).InnerText
            config("Database") = dsXML.Tables("startup").Rows(0)("database").ToString()
            If config("Username").Trim().Length > 0 Then
                Dim loginParts() As String = config("Username").Split("\"c)
                config("Username") = loginParts(loginParts.Length - 1)
            End If
        Catch ex As Exception
        End Try
        Return config
    End Function

    Private Sub selDbDatabase_SelectedIndexChanged(sender As Object, e As EventArgs) Handles selDbDatabase.SelectedIndexChanged

    End Sub

    Private Sub selDbDatabase_DropDown(sender As Object, e As EventArgs) Handles selDbDatabase.DropDown
        On Error Resume Next

        ' Rebinding the list clears the typed text, so it is restored only when the new list
        ' contains it.
        Dim current As String = selDbDatabase.Text

        selDbDatabase.DataSource = Common.GetDatabases(txtDbServer.Text, txtDbUsername.Text, txtDbPassword.Text, chkDbWindowsAuth.Checked)
        ' Needed because On Error Resume Next hides the exception from GetDatabases.
        If Err.Number <> 0 Then MsgBox("Nie można pobrać listy podmiotów: " + Err.Description, MsgBoxStyle.Critical)
        If selDbDatabase.Items.Contains(current) Then
            selDbDatabase.Text = current
        End If

    End Sub

    Private Sub btnLogin_Click(sender As Object, e As EventArgs) Handles btnLogin.Click
        ' Text typed without picking a list item leaves SelectedIndex at -1, so the click does
        ' nothing.
        If selDbDatabase.SelectedIndex > -1 Then
            Server = txtDbServer.Text
            Username = txtDbUsername.Text
            Password = txtDbPassword.Text
            Database = Common.NameToDb(CStr(selDbDatabase.SelectedValue))
            WinAuth = chkDbWindowsAuth.Checked
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub


    Private Sub chkDbWindowsAuth_CheckedChanged(sender As Object, e As EventArgs) Handles chkDbWindowsAuth.CheckedChanged
        txtDbUsername.Enabled = Not chkDbWindowsAuth.Checked
        txtDbPassword.Enabled = Not chkDbWindowsAuth.Checked
    End Sub
End Class
