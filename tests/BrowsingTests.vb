Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Public Class BrowsingTests

    ''' <summary>
    ''' Window titles are checked as the page title, or the address for a page without one such as
    ''' about:blank, followed by this text.
    ''' </summary>
    Private Const Suffix As String = " - Sylenix Browser Example"

    ''' <summary>
    ''' AxWebBrowser puts exactly one TextBox (the page text) and one ListBox (the links) into its
    ''' Controls, so Single finds each one and fails if that changes.
    ''' </summary>
    Private Shared Function View(ByVal browser As WebBrowser) As TextBox
        Return browser.WB.Controls.OfType(Of TextBox)().Single()
    End Function

    Private Shared Function Links(ByVal browser As WebBrowser) As ListBox
        Return browser.WB.Controls.OfType(Of ListBox)().Single()
    End Function

    Private Shared Function OtherWindow(ByVal browser As WebBrowser) As WebBrowser
        Return Application.OpenForms.OfType(Of WebBrowser)().Single(Function(window) window IsNot browser)
    End Function

    ''' <summary>
    ''' The blocker is on at start; the pop-up button turns it off on its second click.
    ''' </summary>
    Private Shared Sub AllowPopups(ByVal browser As WebBrowser)
        ' Each pass flips Pushed and then raises the toolbar click, as a press on a toggle button
        ' would; after two passes Pushed is back where it started.
        For Each click As Integer In {1, 2}
            browser.tbPopup.Pushed = Not browser.tbPopup.Pushed
            Ui.Click(browser.ToolBar1, browser.tbPopup)
        Next
    End Sub

    ''' <summary>
    ''' Pumps the message loop for 300 ms, which is long enough for the 1 ms load timer and queued
    ''' events to run. It is used where the test must show that nothing changes, so there is no
    ''' condition to wait for.
    ''' </summary>
    Private Shared Sub Settle()
        Dim until As Date = Now.AddMilliseconds(300)
        Do While Now < until
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    <Fact>
    Public Sub AddressBarLoadsAServedPageWithEnterAndGoAndListsItOnce()
        ' Binding to port 0 lets the system pick a free loopback port, which is released at once
        ' so HttpListener can take the same port for the test server.
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim root As String = "http://127.0.0.1:" & CType(probe.LocalEndpoint, IPEndPoint).Port & "/"
        probe.Stop()
        Dim server As New HttpListener
        server.Prefixes.Add(root)
        server.Start()
        ' Answers every request, whatever its path, with the same page titled Served Page. The
        ' catch ends this background thread once GetContext fails with HttpListenerException after
        ' server.Stop in the Finally block.
        Dim serving As New Thread(Sub()
                                      Try
                                          Do
                                              Dim context As HttpListenerContext = server.GetContext()
                                              Dim body As Byte() = Text.Encoding.UTF8.GetBytes("<html><head><title>Served Page</title></head><body>Hello</body></html>")
                                              context.Response.OutputStream.Write(body, 0, body.Length)
                                              context.Response.Close()
                                          Loop
                                      Catch ex As HttpListenerException
                                      End Try
                                  End Sub) With {.IsBackground = True}
        serving.Start()
        Try
            Ui.Run(Sub()
                       Dim browser As WebBrowser = StartBrowser()
                       Dim address As String = root & "page.html"
                       Loads(browser, Sub()
                                          browser.cmbURL.Text = address
                                          Raise(browser.cmbURL, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                                          ' This is checked inside the action, before the page
                                          ' loads on the timer tick, so the busy indicators are
                                          ' seen while the load is still pending.
                                          Assert.True(browser.pBar.Visible And browser.PicGlobe.Visible)
                                      End Sub)
                       Assert.Equal("Served Page" & Suffix, browser.Text)
                       Assert.Equal("Hello", View(browser).Text)
                       Assert.False(browser.pBar.Visible Or browser.PicGlobe.Visible)
                       ' After the load, the first panel shows the control's Done text; because
                       ' the address is http, the lock panel's tooltip reads No Security.
                       Assert.Equal("Done", browser.StatusBar1.Panels(0).Text)
                       Assert.Equal("No Security", browser.StatusBar1.Panels(4).ToolTipText)
                       ' Going to the same address again must not add a second entry to the
                       ' address list.
                       Loads(browser, Sub() Click(browser.ToolBar2, browser.tbGo))
                       Assert.Equal(1, browser.cmbURL.Items.Cast(Of String)().Count(Function(item) item = address))
                   End Sub)
        Finally
            server.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub TypingTheStartOfAVisitedAddressCompletesIt()
        Ui.Run(Sub()
                   Dim browser As WebBrowser = StartBrowser()
                   Dim address As String = Page("Visited", "")
                   Visit(browser, address)
                   ' A later visit makes the completion find an entry that is not the current
                   ' address.
                   Visit(browser, Page("Other", ""))
                   ' Types all but the last ten characters, then presses the next one. For a
                   ' 40-character address that is 30 characters typed with the key at index 30, so
                   ' completion must leave the caret at 31 with the remaining 9 characters
                   ' selected.
                   Dim typed As String = address.Substring(0, address.Length - 10)
                   browser.cmbURL.Text = typed
                   browser.cmbURL.SelectionStart = typed.Length
                   Dim key As New KeyPressEventArgs(address(typed.Length))
                   Raise(browser.cmbURL, "OnKeyPress", key)
                   Assert.True(key.Handled)
                   Assert.Equal(address, browser.cmbURL.Text)
                   Assert.Equal(typed.Length + 1, browser.cmbURL.SelectionStart)
                   Assert.Equal(address.Length - typed.Length - 1, browser.cmbURL.SelectionLength)
               End Sub)
    End Sub

    <Fact>
    Public Sub ToolbarAndViewMenuGoBackForwardHomeSearchRefreshAndStop()
        ' Set before StartBrowser so the new window opens on the Home page; the Finally block
        ' clears it for the other tests.
        Environment.SetEnvironmentVariable("EXAMPLE_BROWSER_HOME", Page("Home", ""))
        Try
            Ui.Run(Sub()
                       Dim browser As WebBrowser = StartBrowser()
                       Assert.Equal("Home" & Suffix, browser.Text)
                       Dim first As String = Page("First", ""), second As String = Page("Second", "")
                       Visit(browser, first)
                       Visit(browser, second)
                       ' What each item does is known here only from the results: after visits to
                       ' First and Second, MenuItem54 leads back to First, MenuItem53 goes forward
                       ' again, MenuItem56 reloads and MenuItem50 goes home.
                       Loads(browser, Sub() browser.MenuItem54.PerformClick())
                       Assert.Equal("First" & Suffix, browser.Text)
                       Assert.True(browser.tbForward.Enabled)
                       Loads(browser, Sub() Click(browser.ToolBar1, browser.tbForward))
                       Assert.Equal("Second" & Suffix, browser.Text)
                       Loads(browser, Sub() Click(browser.ToolBar1, browser.tbBack))
                       Loads(browser, Sub() browser.MenuItem53.PerformClick())
                       Assert.Equal("Second" & Suffix, browser.Text)
                       ' Rewriting the file between loads shows that the reload reads the page
                       ' again instead of keeping the old title.
                       File.WriteAllText(New Uri(second).LocalPath, "<title>Changed</title>")
                       Loads(browser, Sub() browser.MenuItem56.PerformClick())
                       Assert.Equal("Changed" & Suffix, browser.Text)
                       Loads(browser, Sub() browser.MenuItem50.PerformClick())
                       Assert.Equal("Home" & Suffix, browser.Text)
                       ' This test does not set EXAMPLE_BROWSER_SEARCH, so Setting sends the
                       ' search to about:blank.
                       Loads(browser, Sub() Click(browser.ToolBar1, browser.tbSearch))
                       Assert.Equal("about:blank" & Suffix, browser.Text)

                       ' Enter starts a load that runs on the control's next timer tick.
                       ' MenuItem55 is clicked before any tick and stops it, so after Settle the
                       ' window still shows about:blank.
                       browser.cmbURL.Text = first
                       Raise(browser.cmbURL, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                       browser.MenuItem55.PerformClick()
                       Assert.False(browser.pBar.Visible Or browser.PicGlobe.Visible)
                       Settle()
                       Assert.Equal("about:blank" & Suffix, browser.Text)
                   End Sub)
        Finally
            Environment.SetEnvironmentVariable("EXAMPLE_BROWSER_HOME", Nothing)
        End Try
    End Sub

    <Fact>
    Public Sub PopupLinkIsBlockedUntilTheBlockerIsTurnedOffThenOpensInANewWindow()
        Ui.Run(Sub()
                   Dim browser As WebBrowser = StartBrowser()
                   Dim target As String = Page("Target", "")
                   Visit(browser, Page("Links", "<a href=""" & target & """ target=""_blank"">Pop up</a>"))
                   ' Selecting the link raises StatusTextChange with its address, which the window
                   ' shows in the first status panel.
                   Links(browser).SelectedIndex = 0
                   Assert.Equal(target, browser.StatusBar1.Panels(0).Text)
                   ' With the blocker on, neither the pop-up link nor MenuItem30 may open a second
                   ' window or move this one off the Links page.
                   Raise(Links(browser), "OnDoubleClick", EventArgs.Empty)
                   Settle()
                   Assert.Single(Application.OpenForms.OfType(Of WebBrowser)())
                   Assert.Equal("Links" & Suffix, browser.Text)
                   browser.MenuItem30.PerformClick()
                   Settle()
                   Assert.Single(Application.OpenForms.OfType(Of WebBrowser)())

                   AllowPopups(browser)
                   Raise(Links(browser), "OnDoubleClick", EventArgs.Empty)
                   ' Once the blocker is off, the same link opens in another window while this one
                   ' stays on Links.
                   WaitFor(Function() OtherWindow(browser).Text = "Target" & Suffix)
                   Assert.Equal("Links" & Suffix, browser.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub NewWindowMenuOpensTheCurrentPageAndALaterPopupOpensItsOwnLink()
        Ui.Run(Sub()
                   Dim browser As WebBrowser = StartBrowser()
                   Dim target As String = Page("Target", "")
                   Visit(browser, Page("Links", "<a href=""" & target & """ target=""_blank"">Pop up</a>"))
                   AllowPopups(browser)
                   ' MenuItem30 opens a window on the current page; closing it leaves
                   ' OtherWindow's Single only the pop-up's window to find later.
                   browser.MenuItem30.PerformClick()
                   WaitFor(Function() OtherWindow(browser).Text = "Links" & Suffix)
                   OtherWindow(browser).Close()

                   Links(browser).SelectedIndex = 0
                   Raise(Links(browser), "OnDoubleClick", EventArgs.Empty)
                   WaitFor(Function() OtherWindow(browser).Text = "Target" & Suffix)
               End Sub)
    End Sub

    <Fact>
    Public Sub SelectAllAndCopyPutThePageTextOnTheClipboard()
        Ui.Run(Sub()
                   Dim browser As WebBrowser = StartBrowser()
                   Visit(browser, Page("Text", "<p>Fish &amp; chips</p>"))
                   ' MenuItem11 selects the whole view and MenuItem8 copies it; &amp; arrives as &
                   ' because the page text has its entities decoded.
                   browser.MenuItem11.PerformClick()
                   Assert.Equal("Fish & chips", View(browser).SelectedText)
                   browser.MenuItem8.PerformClick()
                   Assert.Equal("Fish & chips", Clipboard.GetText())
               End Sub)
    End Sub

    <Fact>
    Public Sub FindViewSourceAndInternetOptionsReachThePageThroughItsCommandGroup()
        Ui.Run(Sub()
                   Dim browser As WebBrowser = StartBrowser()
                   Visit(browser, Page("Findable", "<p>one two one</p>"))
                   browser.MenuItem10.PerformClick()
                   Dim find As Form = Application.OpenForms.Cast(Of Form)().Single(Function(window) window.Text = "Find")
                   find.Controls.OfType(Of TextBox)().Single().Text = "ONE"
                   ' Find Next searches without regard to case from the end of the selection. The
                   ' first click selects "one" at 0, and the second searches from 3 and selects
                   ' the "one" at 8.
                   ClickButton(find, "Find Next")
                   ClickButton(find, "Find Next")
                   Assert.Equal(8, View(browser).SelectionStart)
                   Assert.Equal("one", View(browser).SelectedText)

                   ' The source window holds the raw HTML, tags included, not the plain text of
                   ' the view.
                   browser.MenuItem37.PerformClick()
                   Dim source As Form = Application.OpenForms.Cast(Of Form)().Single(Function(window) window.Text.StartsWith("Source of "))
                   Assert.Contains("<p>one two one</p>", source.Controls(0).Text)

                   ' Counting the messages first isolates the single one that InternetOptions
                   ' adds; with neither variable set, both pages read about:blank.
                   Dim shown As Integer = Messages.Count
                   browser.InternetOptions()
                   Assert.Equal("Home page: about:blank" & vbCrLf & "Search page: about:blank", Messages.Skip(shown).Single())
               End Sub)
    End Sub

    <Fact>
    Public Sub FileOpenShowsTheChosenFile()
        Ui.Run(Sub()
                   Dim browser As WebBrowser = StartBrowser()
                   ' The file name is set before the dialog opens, and WhenShown presses Open once
                   ' a window with that title appears.
                   browser.cdlOpen.FileName = New Uri(Page("Opened", "")).LocalPath
                   WhenShown("Example Browser - Open File", Sub(dialog) ClickButton(dialog, "Open"))
                   Loads(browser, Sub() browser.MenuItem15.PerformClick())
                   Assert.Equal("Opened" & Suffix, browser.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub PropertiesDescribeThePageAndFileCloseClosesTheWindow()
        Ui.Run(Sub()
                   Dim browser As WebBrowser = StartBrowser()
                   Dim address As String = Page("Described", "")
                   Visit(browser, address)
                   ' StartsWith is used because the properties message goes on to the page's size;
                   ' MenuItem29 then closes the window and disposes it.
                   browser.MenuItem27.PerformClick()
                   Assert.StartsWith("Title: Described" & vbCrLf & "Address: " & address, Messages.Last())
                   browser.MenuItem29.PerformClick()
                   Assert.True(browser.IsDisposed)
               End Sub)
    End Sub

    <Fact>
    Public Sub ViewTogglesHideTheBarsAndKeepTheAddressBarUnderTheToolbar()
        Ui.Run(Sub()
                   Dim browser As WebBrowser = StartBrowser()
                   ' With ToolBar1 hidden, the address bar must move up with ToolBar2 and stay
                   ' four pixels below its top.
                   browser.MenuItem32.PerformClick()
                   Assert.False(browser.ToolBar1.Visible)
                   Assert.Equal(browser.ToolBar2.Top + 4, browser.cmbURL.Top)
                   browser.MenuItem33.PerformClick()
                   Assert.False(browser.StatusBar1.Visible)
                   browser.MenuItem16.PerformClick()
                   Assert.False(browser.ToolBar2.Visible Or browser.cmbURL.Visible Or browser.Label1.Visible)

                   ' The first click turns full screen on and hides every bar. The second click
                   ' restores all three bars and the address bar, which MenuItem16 had hidden,
                   ' under ToolBar2.
                   browser.MenuItem38.PerformClick()
                   Assert.True(browser.WB.FullScreen)
                   Assert.False(browser.ToolBar1.Visible Or browser.ToolBar2.Visible Or browser.StatusBar1.Visible)
                   browser.MenuItem38.PerformClick()
                   Assert.False(browser.WB.FullScreen)
                   Assert.True(browser.ToolBar1.Visible And browser.ToolBar2.Visible And browser.StatusBar1.Visible And browser.cmbURL.Visible)
                   Assert.Equal(browser.ToolBar2.Top + 4, browser.cmbURL.Top)
               End Sub)
    End Sub

    <Fact>
    Public Sub SidebarReportsTheMissingFavoritesFolderAndTheCookiesTabDisablesAdd()
        Ui.Run(Sub()
                   Dim browser As WebBrowser = StartBrowser()
                   ' The sidebar panel starts closed at width 0 and opens to 160.
                   Assert.Equal(0, browser.PanelLeft.Width)
                   Click(browser.ToolBar1, browser.tbFavs)
                   Assert.Equal(160, browser.PanelLeft.Width)
                   ' The Favorites folder is expected to be missing, so ShellUIHelper's Favorites
                   ' folder error reaches the messages; the organize button reaches ShowBrowserUI
                   ' instead.
                   Click(browser.ToolBar3, browser.ToolBarButton8)
                   Assert.Contains("Favorites folder", Messages.Last())
                   Click(browser.ToolBar3, browser.ToolBarButton9)
                   Assert.Contains("OrganizeFavorites", Messages.Last())
                   ' Import and export, even with the folder dialog cancelled, end in the same
                   ' Favorites folder message.
                   WhenShown("Browse For Folder", Sub(dialog) ClickButton(dialog, "Cancel"))
                   browser.MenuItem51.PerformClick()
                   Assert.Contains("Favorites folder", Messages.Last())

                   ' On the cookies tab both favorites buttons are disabled; the delete-cookies
                   ' item asks first, and the tree keeps its one Cookies node.
                   browser.TabControl1.SelectedIndex = 1
                   Assert.False(browser.ToolBarButton8.Enabled Or browser.ToolBarButton9.Enabled)
                   Dim shown As Integer = Messages.Count
                   browser.MenuItem42.PerformClick()
                   Assert.Equal("Are you sure you want to delete all cookie's?", Messages(shown))
                   Assert.Equal("Cookies", browser.tvCookies.Nodes.Cast(Of TreeNode)().Single().Text)
                   Click(browser.ToolBar3, browser.ToolBarButton11)
                   Assert.Equal(0, browser.PanelLeft.Width)
               End Sub)
    End Sub

    ''' <summary>
    ''' Mono has no Favorites folder, so the shortcut is read by GetUrl, as LoadFavorites reads each
    ''' file there, and its node is added by hand.
    ''' </summary>
    <Fact>
    Public Sub FavoriteShortcutWithAPropertySectionFirstOpensItsSecureAddressOnDoubleClick()
        Ui.Run(Sub()
                   Dim browser As WebBrowser = StartBrowser()
                   Dim shortcut As String = Path.Combine(NewFolder(), "Secure.url")
                   Dim address As String = "https://127.0.0.1:1/secure"
                   ' The property section comes before [InternetShortcut], so GetUrl must find the
                   ' URL line past it. Only the address is compared, so whether port 1 answers
                   ' does not matter.
                   File.WriteAllLines(shortcut, {"[{000214A0-0000-0000-C000-000000000046}]", "Prop3=19,2", "[InternetShortcut]", "URL=" & address})
                   ' GetUrl is private, so it is called through reflection with the shortcut's
                   ' path.
                   Dim read As Reflection.MethodInfo = GetType(WebBrowser).GetMethod("GetUrl", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                   Dim favorite As New TreeNode("Secure") With {.Tag = read.Invoke(browser, {shortcut})}
                   browser.tvFavorites.Nodes(0).Nodes.Add(favorite)
                   browser.tvFavorites.SelectedNode = favorite
                   Loads(browser, Sub() Raise(browser.tvFavorites, "OnDoubleClick", EventArgs.Empty))
                   Assert.Equal(address, browser.cmbURL.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub SendShortcutWritesItToTheDesktopAndPrivacyReportNamesItsDialog()
        Ui.Run(Sub()
                   ' ShellUIHelper throws when the desktop folder is missing, so the folder is
                   ' created first; the shortcut must hold exactly the two lines ShellUIHelper
                   ' writes.
                   Dim desktop As String = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
                   Directory.CreateDirectory(desktop)
                   Dim browser As WebBrowser = StartBrowser()
                   Dim address As String = Page("Sent", "")
                   Visit(browser, address)
                   browser.MenuItem60.PerformClick()
                   Assert.Contains(Directory.GetFiles(desktop, "*.url"), Function(shortcut) File.ReadAllLines(shortcut).SequenceEqual({"[InternetShortcut]", "URL=" & address}))
                   ' ShowBrowserUI puts the dialog's name in its message, so PrivacySettings in
                   ' that message shows which dialog was asked for.
                   browser.MenuItem34.PerformClick()
                   Assert.Contains("PrivacySettings", Messages.Last())
               End Sub)
    End Sub

End Class
