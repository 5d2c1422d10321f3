' The form installs, updates and removes parsers for a chosen database. On load it runs the
' Connect dialog and keeps its connection values in private fields. Every later handler passes
' those fields to Common, and the grid of installed parsers is filled from them. Cancelling the
' dialog exits the application. Each button sends a query string through Common.AskServer and
' splits the reply on line feeds. It checks for "NOTFOUND" and "MISMATCH" before reading fixed
' positions: lines(4) goes to both the existence check and InstallFile, and lines(6) is the first
' InstallFile argument.
Imports System.Net
Imports System.Web

Public Class Installer

    Private Server As String
    Private WinAuth As Boolean = False
    Private Username As String
    Private Password As String
    Private Database As String

    Private Sub Installer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
        ' The callback accepts a server certificate only when SslPolicyErrors is None, so any
        ' chain or name error makes the request fail.
        ServicePointManager.ServerCertificateValidationCallback = Function(se, cert, chain, sslerror)
                                                                      Return sslerror = System.Net.Security.SslPolicyErrors.None
                                                                  End Function
        Dim c As New Connect
        If c.ShowDialog() = DialogResult.OK Then
            Server = c.Server
            WinAuth = c.WinAuth
            Username = c.Username
            Password = c.Password
            Database = c.Database
            lblServer.Text = Server
            lblUsername.Text = Username
            lblDatabase.Text = Common.DbToName(Database)
            ' Install and update send this label's text as "nip", so it must be filled before
            ' those buttons do anything useful.
            lblNIP.Text = Common.GetNIP(Server, Database, Username, Password, WinAuth)
            ' Only the designer columns are shown; the hidden colId and colProgId give the remove
            ' and update handlers the parser's Id and ProgId.
            dgvInstalled.AutoGenerateColumns = False
            dgvInstalled.DataSource = Common.GetInstalledParsers(Server, Database, Username, Password, WinAuth)
        Else
            Application.Exit()
        End If
    End Sub

    Private Sub btnRead_Click(sender As Object, e As EventArgs) Handles btnRead.Click
        ' A blank or whitespace-only key stops here, but the untrimmed text is what gets sent.
        If txtKey.Text.Trim.Length = 0 Then Exit Sub
        Try
            Dim nvc As Specialized.NameValueCollection = HttpUtility.ParseQueryString(String.Empty)
            nvc.Add("key", txtKey.Text)
            Dim resp As String = Common.AskServer(nvc.ToString())
            ' An empty reply is treated as no answer and ignored without a message.
            If resp = "" Then Exit Sub
            Dim lines As String() = resp.Split(vbLf)
            If resp = "NOTFOUND" Then
                MsgBox("Klucz aktywacyjny jest nieprawidłowy!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' Any exception, including one from a reply with fewer than four lines, is caught and
            ' ignored, so the text boxes keep their old values.
            txtParser.Text = lines(3)
            txtNIP.Text = lines(1)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnInstall_Click(sender As Object, e As EventArgs) Handles btnInstall.Click
        If txtKey.Text.Trim.Length = 0 Then Exit Sub
        Try
            Dim nvc As Specialized.NameValueCollection = HttpUtility.ParseQueryString(String.Empty)
            nvc.Add("key", txtKey.Text)
            nvc.Add("unit", Environment.MachineName)
            nvc.Add("nip", lblNIP.Text)
            Dim resp As String = Common.AskServer(nvc.ToString())
            ' The string checks run before any index is read, so a one-word status reply never
            ' reaches lines(4) or lines(6).
            If resp <> "" Then
                Dim lines As String() = resp.Split(vbLf)
                If resp = "MISMATCH" Then
                    MsgBox("Identyfikator NIP przypisany do klucza aktywacyjnego jest inny niż w wybranym podmiocie!", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                If resp = "NOTFOUND" Then
                    MsgBox("Klucz aktywacyjny jest nieprawidłowy!", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                ' The database check comes before the file copy, so a parser already present is
                ' neither copied again nor registered twice.
                If Common.CheckExistsSQL(Server, Database, Username, Password, WinAuth, lines(4)) Then
                    MsgBox("Wybrany parser jest już zainstalowany w tym podmiocie!", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                ' InstallSQL receives the whole reply array and runs only when InstallFile returns
                ' True; a False result ends without any message.
                If Common.InstallFile(lines(6), lines(4)) Then
                    Common.InstallSQL(Server, Database, Username, Password, WinAuth, lines)
                    MsgBox("Instalacja zakończona!", MsgBoxStyle.Information)
                End If
            End If
        Catch ex As Exception
            MsgBox("Niespodziewany błąd podczas instalowania parsera: " + ex.Message, MsgBoxStyle.Critical)
        End Try
        ' The refresh runs after success or a caught error, but the early Exit Sub returns skip
        ' it.
        dgvInstalled.DataSource = Common.GetInstalledParsers(Server, Database, Username, Password, WinAuth)
    End Sub

    Private Sub btnRemove_Click(sender As Object, e As EventArgs) Handles btnRemove.Click
        Try
            If dgvInstalled.SelectedRows.Count = 0 Then Exit Sub
            ' The hidden colId cell is converted implicitly to Integer for RemoveSQL.
            Dim id As Integer = dgvInstalled.SelectedRows(0).Cells(colId.Index).Value
            ' The file is removed before the SQL row, so if RemoveFile throws, the row stays; if
            ' RemoveSQL throws, the file is already gone.
            Common.RemoveFile(dgvInstalled.SelectedRows(0).Cells(colProgId.Index).Value.ToString())
            Common.RemoveSQL(Server, Database, Username, Password, WinAuth, id)
            MsgBox("Parser usunięty!", MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox("Niespodziewany błąd podczas usuwania parsera: " + ex.Message, MsgBoxStyle.Critical)
        End Try
        dgvInstalled.DataSource = Common.GetInstalledParsers(Server, Database, Username, Password, WinAuth)
    End Sub

    ''' <summary>
    ''' Update sends the selected progId as "id" rather than a key and only rewrites the file. There
    ''' is no existence check or InstallSQL, and the success message shows whatever InstallFile
    ''' returns.
    ''' </summary>
    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        Try
            If dgvInstalled.SelectedRows.Count = 0 Then Exit Sub
            Dim progId As String = dgvInstalled.SelectedRows(0).Cells(colProgId.Index).Value.ToString()
            Dim nvc As Specialized.NameValueCollection = HttpUtility.ParseQueryString(String.Empty)
            nvc.Add("id", progId)
            nvc.Add("unit", Environment.MachineName)
            nvc.Add("nip", lblNIP.Text)
            Dim resp As String = Common.AskServer(nvc.ToString())
            If resp = "" Then Exit Sub
            Dim lines As String() = resp.Split(vbLf)
            If resp = "MISMATCH" Then
                MsgBox("Identyfikator NIP przypisany do klucza aktywacyjnego jest inny niż w wybranym podmiocie!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If resp = "NOTFOUND" Then
                MsgBox("Parser nie został znaleziony!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            Common.InstallFile(lines(6), lines(4))
            MsgBox("Aktualizacja zakończona!", MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox("Niespodziewany błąd podczas aktualizacji parsera: " + ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
End Class
