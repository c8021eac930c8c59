''' <summary>What the start page and the browser reach through winObj and the browser's events.</summary>
Public Class PageTests

    <Fact>
    Public Sub HomePictureBringsBackTheStartPage()
        Using f As Form1 = ShowForm1()
            Dim browser As WebControl = BrowserOf(f)
            Dim home As Uri = browser.Source
            browser.Source = New Uri("about:blank")
            ' Raise calls Control.OnClick through reflection, so the button's Click handlers run
            ' as they would on a real click.
            Raise(f.btnHome, "OnClick", EventArgs.Empty)
            Assert.Equal(home, browser.Source)
        End Using
    End Sub

    <Fact>
    Public Sub CallCodeGivesAnAdapterAddress()
        Using f As Form1 = ShowForm1()
            ' A method bound with BindAsync would give undefined here, so this passes only when
            ' callCode is bound with a handler whose value comes back at once.
            Dim code As String = BrowserOf(f).ExecuteJavascriptWithResult("winObj.callCode()").ToString()
            ' GetPhysicalAddress().ToString() gives bare hex digits with no separators; loopback
            ' adapters are left out because their address is empty.
            Dim addresses = From nic In NetworkInterface.GetAllNetworkInterfaces() _
                            Where nic.NetworkInterfaceType <> NetworkInterfaceType.Loopback _
                            Select address = nic.GetPhysicalAddress().ToString()
            Assert.NotEqual("", code)
            Assert.Contains(code, addresses)
        End Using
    End Sub

    <Fact>
    Public Sub CallReloadNavigatesAgain()
        Using f As Form1 = ShowForm1()
            Dim browser As WebControl = BrowserOf(f)
            Dim loads As New List(Of Uri)
            AddHandler browser.DocumentReady, Sub(sender, e) loads.Add(e.Url)
            ' If winObj binds callReload with BindAsync, the stub queues the handler through
            ' BeginInvoke, and it runs only while Wait pumps messages.
            browser.ExecuteJavascript("winObj.callReload()")
            Wait(200)
            ' Exactly one DocumentReady, at the current address: a second navigation, or a
            ' redirect to another address, would break the equality.
            Assert.Equal(New Uri() {browser.Source}, loads)
        End Using
    End Sub

    <Fact>
    Public Sub CallVersionMarksTheTitlePro()
        Using f As Form1 = ShowForm1()
            Dim title As String = f.lblTitle.Text
            BrowserOf(f).ExecuteJavascript("winObj.callVersion()")
            Wait(200)
            ' The suffix, with its one leading space, is appended to the title captured before the
            ' call.
            Assert.Equal(title & " 专业版", f.lblTitle.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CallRenderHandsTheRenderScriptToTheBrowser()
        Using f As Form1 = ShowForm1()
            ' The checked line is written by WebCore.Log, which prints only when the core was
            ' initialized at LogLevel.Verbose, so this also needs that setting.
            Dim log As String = Output(Sub()
                                           BrowserOf(f).ExecuteJavascript("winObj.callRender()")
                                           Wait(200)
                                       End Sub)
            Assert.Contains("script app.renderInto('main');", log)
        End Using
    End Sub

    <Fact>
    Public Sub WebSignInReturnBringsBackTheStartPageWithItsFragment()
        Using f As Form1 = ShowForm1()
            Dim browser As WebControl = BrowserOf(f)
            Dim home As String = browser.Source.AbsoluteUri
            ' Only an AddressChanged handler that sets Source again can change the address here;
            ' the stub then skips DocumentReady for the superseded address.
            browser.Source = New Uri("http://www.evlevia.com/bdsocial/cordova.html#x=1")
            Assert.Equal(home & "#x=1", browser.Source.AbsoluteUri)
            ' With no fragment, the start page itself.
            browser.Source = New Uri("http://www.evlevia.com/bdsocial/cordova.html")
            ' GetLeftPart(UriPartial.Query) drops any fragment, so the check passes whether or not
            ' the redirect leaves an empty fragment.
            Assert.Equal(home, browser.Source.GetLeftPart(UriPartial.Query))
            ' Any other address stays where it is.
            browser.Source = New Uri("http://www.evlevia.com/other.html#x=1")
            Assert.Equal("http://www.evlevia.com/other.html#x=1", browser.Source.AbsoluteUri)
        End Using
    End Sub

    <Fact>
    Public Sub PageConsoleReachesStandardOutputAndContextMenuIsSuppressed()
        Using f As Form1 = ShowForm1()
            Dim browser As WebControl = BrowserOf(f)
            Assert.Contains("hello from the page", Output(Sub() browser.ExecuteJavascript("console.log('hello from the page')")))
            Dim menu As ContextMenuEventArgs = Nothing
            AddHandler browser.ShowContextMenu, Sub(sender, e) menu = e
            ' A right-button release makes the stub raise ShowContextMenu; every handler gets the
            ' same args object, so menu.Handled shows what any of them set, whatever the order.
            Raise(browser, "OnMouseUp", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
            Assert.True(menu.Handled)
        End Using
    End Sub

    <Fact>
    Public Sub LicenceDialogShowsTheMachineCodeAndStoresARegistrationCode()
        Dim settings As Global.net.galnolor.amblyopia.My.MySettings = Global.net.galnolor.amblyopia.My.MySettings.Default
        Try
            Using f As Form1 = ShowForm1(), timer As New Timer With {.Interval = 100}
                Dim machineCode As String = BrowserOf(f).ExecuteJavascriptWithResult("winObj.callCode()").ToString()
                Dim shown As String = Nothing
                Dim stayedOpen As Boolean = False
                ' Works the modal dialog from inside its own message loop.
                AddHandler timer.Tick, Sub()
                                           Dim dialog As frmLicense = Application.OpenForms.OfType(Of frmLicense)().FirstOrDefault()
                                           If dialog Is Nothing Then Return
                                           ' First tick: record the code shown and click with
                                           ' TextBox1 empty, which Button1_Click ignores, so the
                                           ' dialog stays open. Next tick: check that it stayed
                                           ' visible, type a padded key and click, which trims,
                                           ' saves and closes.
                                           If shown Is Nothing Then
                                               shown = dialog.TextBox2.Text
                                               dialog.Button1.PerformClick()
                                           Else
                                               stayedOpen = dialog.Visible
                                               dialog.TextBox1.Text = " KEY-1 "
                                               dialog.Button1.PerformClick()
                                           End If
                                       End Sub
                timer.Start()
                Dim log As String = Output(Sub()
                                               BrowserOf(f).ExecuteJavascript("winObj.callLicense()")
                                               Wait(1500)
                                           End Sub)
                ' TextBox2 shows the machine code with an MC prefix.
                Assert.Equal("MC" & machineCode, shown)
                Assert.True(stayedOpen)
                Assert.Empty(Application.OpenForms.OfType(Of frmLicense)())
                ' Reload rereads the stored settings, so this checks what Save wrote, not only the
                ' value held in memory.
                settings.Reload()
                Assert.Equal("KEY-1", settings.LicenseKey)
                Assert.Contains("server regcode..****", log)
            End Using
        Finally
            ' Clears the stored key even when an assertion fails, so later runs start with an
            ' empty key.
            settings.LicenseKey = ""
            settings.Save()
        End Try
    End Sub
End Class
