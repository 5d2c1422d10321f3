Imports System.IO
Imports System.Reflection

' The Connect dialog as the program shows it: needs a display (Xvfb, as .ci/run starts it) and the SQL Server stand-in.
Public Class ConnectTests

    ''' <summary>
    ''' The file the Connect dialog takes its defaults from; this test deletes and rewrites it on
    ''' the machine it runs on.
    ''' </summary>
    Shared ReadOnly SettingsFile As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "/InsERT/InsERT GT/Subiekt.xml"

    <Fact>
    Sub StartFillsTheDialogFromSubiektXmlOrLeavesItEmptyWithoutOne()
        ' Without the file, DiscoverInsertConfig still returns all three keys, each empty.
        File.Delete(SettingsFile)
        Using c As New Connect()
            Dim config As Dictionary(Of String, String) = c.DiscoverInsertConfig()
            Assert.Equal({"", "", ""}, {config("Server"), config("Username"), config("Database")})
        End Using
        Directory.CreateDirectory(Path.GetDirectoryName(SettingsFile))
        ' The relative path is resolved from the test's working directory.
        File.Copy("../../../../stubs/Subiekt.xml", SettingsFile)
        Using c As New Connect()
            c.Show()
            Assert.Equal({"127.0.0.1", "sa", "Demo"}, {c.txtDbServer.Text, c.txtDbUsername.Text, c.selDbDatabase.Text})
        End Using
    End Sub

    <Fact>
    Sub ListsThePodmiotyKeepsTheChoiceAndLogsInToIt()
        Using c As New Connect()
            c.Show()
            c.txtDbServer.Text = "127.0.0.1"
            c.txtDbUsername.Text = "sa"
            ' Invokes ComboBox's protected OnDropDown through reflection, raising DropDown as if
            ' the user opened the list, which makes the dialog fetch the databases.
            Dim openList As Action = Sub() GetType(ComboBox).GetMethod("OnDropDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c.selDbDatabase, {EventArgs.Empty})

            ' A wrong password shows a message box, which the timer, ticking in its modal loop, closes.
            c.txtDbPassword.Text = "wrong"
            Dim message As Form = Nothing
            ' Enabled before openList, so it is already ticking once the modal loop starts; every
            ' 200 ms it looks for any open form other than the dialog and records it for the
            ' NotNull check.
            Using closer As New Timer With {.Interval = 200, .Enabled = True}
                AddHandler closer.Tick, Sub()
                                            Dim shown As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f IsNot c)
                                            If shown IsNot Nothing Then message = shown : shown.Close()
                                        End Sub
                openList()
            End Using
            Assert.NotNull(message)
            ' A refused login leaves the database list empty.
            Assert.Empty(c.selDbDatabase.Items)

            c.txtDbPassword.Text = "demo"
            c.btnLogin.PerformClick()
            ' Login with no database chosen leaves DialogResult at None, so the dialog does not
            ' close.
            Assert.Equal(DialogResult.None, c.DialogResult)

            ' Set before the list is opened, so the next check shows that refilling the items
            ' keeps the typed choice.
            c.selDbDatabase.Text = "Hurtownia"
            openList()
            Assert.Equal({"Demo", "Hurtownia"}, c.selDbDatabase.Items.Cast(Of String))
            Assert.Equal("Hurtownia", c.selDbDatabase.Text)
            c.btnLogin.PerformClick()
            Assert.Equal(DialogResult.OK, c.DialogResult)
            ' Database holds the full database name, the prefix plus the chosen podmiot.
            Assert.Equal("INSERT_GT_Hurtownia", c.Database)
        End Using
    End Sub

    <Fact>
    Sub WindowsAuthenticationDisablesUserAndPasswordAndSendsNoSqlLogin()
        Using c As New Connect()
            c.chkDbWindowsAuth.Checked = True
            Assert.False(c.txtDbUsername.Enabled Or c.txtDbPassword.Enabled)
        End Using
        ' With winAuth True, Query sets IntegratedSecurity and leaves UserID and Password unset,
        ' so sa and demo never reach the server and the call is expected to fail.
        Assert.ThrowsAny(Of Exception)(Function() Common.GetDatabases("127.0.0.1", "sa", "demo", True))
    End Sub
End Class
