' Under Mono, a window that is shown again after other windows of the process were minimized
' may be minimized anew by the window manager: the tray test runs first, and the others click
' through ClickButton without showing the window.
<TestCaseOrderer("DDNSConnect.Tests.DeclarationOrderer", "DDNSConnect.Tests")>
Public Class FrmDDNSTests

    Public Sub New()
        ' xUnit builds a new instance for each test, so every test starts from this config and is
        ' not affected by what an earlier test saved. The lines are the gateway IP, username,
        ' password and the disable-service state, which is the order the asserts on saved(0),
        ' saved(1) and saved(3) expect.
        WriteConfig("127.0.0.1", "alice", "secret", "Unchecked")
    End Sub

    <Fact>
    Public Sub PropertyShowsWindowAndCloseHidesItAgain()
        Using form As frmDDNS = StartForm()
            ' the item stands on the tray's menu
            Assert.Same(form.ContextMenuStrip1, form._submnuProperty_0.GetCurrentParent())
            ' Clicking the tray item is what brings the window up, restored rather than minimized.
            form._submnuProperty_0.PerformClick()
            Assert.True(form.Visible)
            Assert.Equal(FormWindowState.Normal, form.WindowState)

            ' Closing is expected only to hide the window. The form stays undisposed, so the Using
            ' block still disposes it.
            form.Close()
            WaitFor(Function() Not form.Visible)
            Assert.False(form.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub StartsHiddenInTrayWithSavedSettings()
        Using form As frmDDNS = StartForm()
            Assert.False(form.Visible)
            Assert.Equal(FormWindowState.Minimized, form.WindowState)
            ' The three text boxes take the first three config lines that the constructor wrote.
            Assert.Equal("127.0.0.1", form.txtGatewayIP.Text)
            Assert.Equal("alice", form.txtUsername.Text)
            Assert.Equal("secret", form.txtPassword.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SaveWritesConfigAndNextStartRestoresIt()
        Using form As frmDDNS = StartForm()
            form.txtUsername.Text = "bob"
            form.txtPassword.Text = "pw 2"
            form.chkDisableService.CheckState = CheckState.Checked
            ' closes the "Save Successfully" box once it is open
            Dim closer As New Timer With {.Interval = 200}
            AddHandler closer.Tick, Sub()
                                        ' Until the box opens, the newest open form is the test
                                        ' form itself and the tick does nothing. After that, the
                                        ' box is closed and the timer stops, so it closes only one
                                        ' form.
                                        Dim box As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                                        If box IsNot form Then closer.Stop() : box.Close()
                                    End Sub
            ' The timer is started before the click so it can tick while the click's handler is
            ' still showing the box.
            closer.Start()
            ClickButton(form.cmdSave)
            closer.Dispose()
        End Using
        ' The Using block has disposed the form, so the file now holds only what Save wrote.
        Dim saved As String() = File.ReadAllLines(ConfigFile)
        Assert.Equal({"127.0.0.1", "bob", "Checked"}, {saved(0), saved(1), saved(3)})
        ' The password line must not contain the plain text, yet the next start shows "pw 2"
        ' again, so the form turns the saved line back into the password.
        Assert.DoesNotContain("pw 2", saved(2))
        Using form As frmDDNS = StartForm()
            Assert.Equal("bob", form.txtUsername.Text)
            Assert.Equal("pw 2", form.txtPassword.Text)
            Assert.Equal(CheckState.Checked, form.chkDisableService.CheckState)
        End Using
    End Sub

    <Fact>
    Public Sub ConnectionErrorThenConnectPostsTheUpdate()
        Using form As frmDDNS = StartForm()
            ' nothing listens yet: the first connect fails
            WaitFor(Function() form.lblError.Text <> "-")
            ' After the failed connect the button is enabled, which allows a retry.
            Assert.True(form.cmdConnect.Enabled)

            ' Port 80 is opened only after the first failure, so it is the clicked retry that
            ' reaches it.
            Dim listener As New TcpListener(IPAddress.Loopback, 80)
            listener.Start()
            Try
                ClickButton(form.cmdConnect)
                Dim client As TcpClient = Nothing
                ' Accept pumps messages while it waits, because the socket's events are posted to
                ' this UI thread.
                Dim request As String = Accept(listener, client)
                Assert.StartsWith("POST /DDNS/asp/index.asp HTTP/1.1", request)
                ' The credentials come from the constructor's config, as form fields between "&"
                ' separators.
                Assert.Contains("&username=alice&password=secret&", request)
                ' No reply is ever written, so this status follows from the TCP connect alone.
                WaitFor(Function() form.lblStatus.Text = "Connected to 127.0.0.1")
                Assert.Equal("Disconnect", form.cmdConnect.Text)
                Assert.Equal("-", form.lblError.Text)
                client.Close()
            Finally
                ' Stopping the listener in Finally frees port 80 for the later tests, even when an
                ' assert fails.
                listener.Stop()
            End Try
        End Using
    End Sub

    <Theory>
    <InlineData("online", "-", "", "icon_online.gif")>
    <InlineData("failed", "Login Failed", "Username or password may be incorrect.", "icon_offline.gif")>
    Public Sub ShowsTheLoginResult(ByVal status As String, ByVal errorText As String, ByVal tip As String, ByVal icon As String)
        ' The listener is ready before the form starts, because the form connects by itself when
        ' the service is not disabled.
        Dim listener As New TcpListener(IPAddress.Loopback, 80)
        listener.Start()
        Try
            Using form As frmDDNS = StartForm()
                Dim client As TcpClient = Nothing
                Accept(listener, client)
                ' The body has the same shape as the server's answer: "s5555", the address, ":",
                ' then the status. There is no Content-Length header.
                Dim page As Byte() = Text.Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf & "Set-Cookie: ASPSESSIONID=abc; path=/" & vbCrLf & vbCrLf & "<html><body>s5555192.0.2.7:" & status & "</body></html>")
                client.GetStream().Write(page, 0, page.Length)
                ' The address label changing shows that the page has been parsed, so the remaining
                ' labels can be checked at once.
                WaitFor(Function() form.lblMyIP.Text = "192.0.2.7")
                Assert.Equal(errorText, form.lblError.Text)
                Assert.Equal(tip, form.lblMessage.Text)
                ' ShowsIcon compares only the top-left pixel of the icon files.
                Assert.True(ShowsIcon(form, icon))
                ' the next update sends the session back
                form.Timer1.Interval = 100
                Assert.Contains("Cookie: verify=test; ASPSESSIONID=abc" & vbCrLf, Receive(client))
                client.Close()
            End Using
        Finally
            listener.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub DisableServiceClosesAndUncheckingConnectsAgain()
        Dim listener As New TcpListener(IPAddress.Loopback, 80)
        listener.Start()
        Try
            Using form As frmDDNS = StartForm()
                Dim client As TcpClient = Nothing
                Accept(listener, client)
                ' 7 is sckConnected.
                WaitFor(Function() form.Winsock1.CtlState = 7)

                ' The asserts right after need no wait, because changing CheckState runs the
                ' form's handler at once.
                form.chkDisableService.CheckState = CheckState.Checked
                Assert.Equal("Disabled", form.lblStatus.Text)
                Assert.Equal("If you want to connect, please uncheck ""Disable Service""", form.lblMessage.Text)
                Assert.True(ShowsIcon(form, "icon_disabled.gif"))
                ' 0 is sckClosed, so disabling closed the socket.
                Assert.Equal(0, form.Winsock1.CtlState)

                form.chkDisableService.CheckState = CheckState.Unchecked
                Assert.True(ShowsIcon(form, "icon_offline.gif"))
                ' Unchecking makes the form connect again, and the same listener accepts that
                ' second connection.
                Accept(listener, client)
                WaitFor(Function() form.Winsock1.CtlState = 7)
                client.Close()
            End Using
        Finally
            listener.Stop()
        End Try
    End Sub

End Class
