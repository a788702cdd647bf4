' Hosts a browser ActiveX control (WB) inside a form with navigation and address toolbars, a side
' panel of favorites and cookies trees, a status bar, and a screenshot capture feature. Toolbar
' and menu handlers either call WB navigation methods directly or send ExecWB and
' IOleCommandTarget commands, and several menu items re-enter ToolBar1_ButtonClick with synthetic
' event args. WB events write shared state that other handlers read: BeforeNavigate2 stores
' CurUrl, StatusTextChange stores tmpURL, and NewWindow2 uses both along with the NewFromMenu flag
' to open popups as new instances of this form. Both trees write CurNode, which their double-click
' and context menu handlers read back. Capture options live in cfg, seeded at first load. A
' capture runs once on the UI thread, or repeatedly on mthread, which the screenshot icon and form
' closing abort.
Imports System.IO
Imports System.Threading
Imports SHDocVw
Imports Fusion8Design
Public Class WebBrowser

    ''' <summary>
    ''' Every handler below assumes InitializeComponent has already created WB, the toolbars and the
    ''' trees, so nothing may be placed before it.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'If a new window is opened using popups allowed will prevent execution of function
    'if allowpopups is set to false popup will not be shown
    Dim AllowPopups As Boolean
    ''' <summary>
    ''' Overwritten by every BeforeNavigate2, so it holds the URL of the latest navigation started,
    ''' not necessarily the page on display; MenuItem30 and NewWindow2 navigate to it.
    ''' </summary>
    Public CurUrl As String
    ''' <summary>
    ''' Set only by MenuItem30 just before it asks WB for a new window; NewWindow2 clears it on the
    ''' blocked and menu branches so a later link is not mistaken for a menu request.
    ''' </summary>
    Dim NewFromMenu As Boolean
    ''' <summary>
    ''' Holds the last status-bar text that contained a slash; NewWindow2 opens this when the new
    ''' window did not come from the menu.
    ''' </summary>
    Dim tmpURL As String
    ''' <summary>
    ''' Shared by the favorites and cookies trees: whichever tree last raised AfterSelect sets it,
    ''' and the double-click and cookie menu handlers all read this one node.
    ''' </summary>
    Dim CurNode As TreeNode
    ''' <summary>
    ''' Settings store that holds the capture options seeded in Form1_Load and read by
    ''' pbScreenshot_Click, Record and TakeScreenshot.
    ''' </summary>
    Dim cfg As New AppSettings(AppSettings.Config.PrivateFile)

    ''' <summary>
    ''' Dispatches on the button's Tag string; MenuItem50, 53, 54 and 55 also call this with args
    ''' built from the toolbar buttons. The outer Try swallows any exception from a case that has no
    ''' inner handler, such as GoBack with no history.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Dim tmpPath As String
        Try
            ' Cases match on the Tag value, so a Tag renamed in the designer silently turns off
            ' its case.
            Select Case e.Button.Tag
                Case "Back"
                    WB.GoBack()
                    ' Going back always leaves a page to go forward to, so the button at index 1
                    ' is enabled here; DocumentComplete enables index 0 separately.
                    ToolBar1.Buttons(1).Enabled = True
                Case "Forward"
                    WB.GoForward()
                Case "Stop"
                    WB.Stop()
                    ' After Stop no DocumentComplete may follow to hide the progress bar and
                    ' globe, so they are hidden here.
                    pBar.Visible = False
                    PicGlobe.Visible = False
                Case "Refresh"
                    WB.Refresh()
                Case "Home"
                    WB.GoHome()
                Case "Popup"
                    ' A pushed button means popups are blocked: pushed shows image 1 and sets
                    ' AllowPopups False, so NewWindow2 cancels; released shows image 2 and allows
                    ' them.
                    If e.Button.Pushed = True Then
                        e.Button.ImageIndex = 1
                    ElseIf e.Button.Pushed = False Then
                        e.Button.ImageIndex = 2
                    End If
                    AllowPopups = Not e.Button.Pushed
                Case "Search"
                    WB.GoSearch()
                Case "tbFavs"
                    ' Collapses the panel when it has any width and opens it to 160 pixels only
                    ' when it is fully collapsed; the Close button on ToolBar3 also collapses it
                    ' to 0.
                    If PanelLeft.Width = 0 Then
                        PanelLeft.Width = 160
                    Else
                        PanelLeft.Width = 0
                    End If
                Case "tbHistory"
                    Try
                        ' Opens the history folder in the shell; a failure is shown rather than
                        ' passed to the outer Try.
                        tmpPath = Environment.GetFolderPath(Environment.SpecialFolder.History)
                        Process.Start(tmpPath)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message.ToString, "Example Browser", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                Case "tbPrint"
                    Try
                        ' DODEFAULT lets the control decide whether to prompt with the print
                        ' dialog.
                        WB.ExecWB(SHDocVw.OLECMDID.OLECMDID_PRINT, OLECMDEXECOPT.OLECMDEXECOPT_DODEFAULT)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message.ToString, "PSC Example Browser", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
            End Select
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Navigates to the address text exactly as typed; any error from Navigate is ignored.
    ''' </summary>
    Private Sub ToolBar2_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
        Select Case e.Button.Tag
            Case "Go"
                Try
                    WB.Navigate(cmbURL.Text)
                Catch ex As Exception
                End Try
        End Select
    End Sub

    ''' <summary>
    ''' The progress bar and address bar positions are computed from other controls rather than
    ''' anchored, so both are recomputed on every resize.
    ''' </summary>
    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Me.SetPBar()
        Me.SetAddyBar()
    End Sub

    ''' <summary>
    ''' Runs when the form is first shown, so for windows created by NewWindow2 it runs after their
    ''' Navigate call has been queued.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetPBar()
        Try
            ' NewWindow2 sets Text to "New Window" before Show, so this check keeps GoHome from
            ' replacing the page the new window was opened for.
            If Me.Text <> "New Window" Then
                WB.GoHome()
            End If
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Information + MsgBoxStyle.OKOnly, "Example Browser")
        End Try
        LoadFavorites()
        LoadCookies()
        ' The side panel is filled first and then collapsed; the tbFavs button reopens it.
        PanelLeft.Width = 0


        ' A missing SavePath is treated as first run, and all seven capture defaults are written
        ' together so later reads of Format, Thumbnail, ThumbMaxSize, Record and RecordRate find
        ' values. If SavePath exists, none of the others are rewritten.
        If cfg.GetSetting("SavePath") Is Nothing Then
            cfg.SaveSetting("SavePath", Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory) & "\Cropper")
            cfg.SaveSetting("Format", "Bmp")
            cfg.SaveSetting("JpegQuality", "50")
            cfg.SaveSetting("Thumbnail", False)
            cfg.SaveSetting("ThumbMaxSize", 100)
            cfg.SaveSetting("Record", False)
            ' RecordRate is in seconds: Record multiplies it by 1000, so 3 gives a 3000 ms pause
            ' between captures.
            cfg.SaveSetting("RecordRate", 3)
        End If

        ' Mono stacks ToolBar1's window over the camera icon; raised, the icon gets the clicks.
        pbScreenshot.BringToFront()
    End Sub

    ''' <summary>
    ''' Enter navigates to the typed text. Every other key only keeps the history list dropped down.
    ''' </summary>
    Private Sub cmbURL_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbURL.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Try
                    WB.Navigate(cmbURL.Text)
                Catch ex As Exception
                End Try
        End Select
        ' Runs for every key, Enter included, so the list stays open while typing until
        ' cmbURL_Leave closes it.
        cmbURL.DroppedDown = True
    End Sub

    Private Sub cmbURL_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbURL.Leave
        cmbURL.DroppedDown = False
    End Sub

    ''' <summary>
    ''' Autocompletes the typed text from the combo's history items. Control characters such as
    ''' Backspace and Enter return early, so they keep their normal editing behaviour.
    ''' </summary>
    Private Sub cmbURL_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbURL.KeyPress
        If Char.IsControl(e.KeyChar) Then
            Return
        End If
        With cmbURL
            Dim searchText As String = .Text.Substring(0, .SelectionStart) & e.KeyChar
            ' An exact (case-insensitive) match wins over a prefix match; if neither exists the
            ' keystroke is left to the control.
            Dim index As Integer = .FindStringExact(searchText)
            If index = -1 Then
                index = .FindString(searchText)
            End If
            If index = -1 Then
                Return
            End If
            .SelectedIndex = index
            .SelectionStart = searchText.Length
            ' Selects the completed remainder (".com" in the example) so the next typed key
            ' overwrites it.
            .SelectionLength = .Text.Length - .SelectionStart
            ' The typed character is already part of the selected item, so it is marked handled to
            ' stop it being inserted a second time.
            e.Handled = True
        End With
    End Sub

    Private Sub MenuItem29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem29.Click
        ' Closes only this form; other windows opened by NewWindow2 are separate forms and stay
        ' open.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the control's page properties dialog; errors are shown, not swallowed.
    ''' </summary>
    Private Sub MenuItem27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem27.Click
        Try
            'show properties
            WB.ExecWB(OLECMDID.OLECMDID_PROPERTIES, OLECMDEXECOPT.OLECMDEXECOPT_DODEFAULT)
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Information, "Example Browser")
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user pick a local file and loads it into WB by path.
    ''' </summary>
    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        Try
            cdlOpen.Filter = "HTML Files (*.htm)|*.htm|HTML Files (*.html)|*.html|TextFiles(*.txt)|*.txt|Gif Files (*.gif)|*.gif|JPEG Files (*.jpg)|*.jpeg|PNG Files (*.png)|*.png|Art Files (*.art)|*.art|AU Fles (*.au)|*.au|AIFF Files (*.aif|*.aiff|XBM Files (*.xbm)|*.xbm|All Files (*.*)|*.*"
            cdlOpen.Title = "Example Browser - Open File"
            cdlOpen.ShowDialog()
            ' A string compared with Nothing is compared with an empty string, so this is true for
            ' any non-empty FileName.
            If cdlOpen.FileName > (Nothing) Then
                WB.Navigate(cdlOpen.FileName)
            End If
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Information, "Example Browser")
        End Try
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        Try
            ' Shell starts rundll32 as a separate process and returns without waiting for it.
            Shell("rundll32.exe shell32.dll,Control_RunDLL inetcpl.cpl,,0", CType(5, AppWinStyle))
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' The page setup dialog is raised by the control itself through ExecWB.
    ''' </summary>
    Private Sub MenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
        Try
            'show page setup dialog
            WB.ExecWB(OLECMDID.OLECMDID_PAGESETUP, OLECMDEXECOPT.OLECMDEXECOPT_DODEFAULT)
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Information, "Example Browser")
        End Try
    End Sub

    ''' <summary>
    ''' Same command as the tbPrint toolbar case, reached from the menu.
    ''' </summary>
    Private Sub MenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem21.Click
        Try
            'print current page
            WB.ExecWB(OLECMDID.OLECMDID_PRINT, OLECMDEXECOPT.OLECMDEXECOPT_DODEFAULT)
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Information, "Example Browser")
        End Try
    End Sub

    ''' <summary>
    ''' DODEFAULT lets the control show its print preview window.
    ''' </summary>
    Private Sub MenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem22.Click
        Try
            'show print preview dialog
            WB.ExecWB(OLECMDID.OLECMDID_PRINTPREVIEW, OLECMDEXECOPT.OLECMDEXECOPT_DODEFAULT)
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Information, "Example Browser")
        End Try
    End Sub

    ''' <summary>
    ''' The control shows its own Save As dialog and writes the file itself.
    ''' </summary>
    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        Try
            WB.ExecWB(OLECMDID.OLECMDID_SAVEAS, OLECMDEXECOPT.OLECMDEXECOPT_DODEFAULT)
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Information, "PSC Example Browser")
        End Try
    End Sub

    ''' <summary>
    ''' The menu check mark is the only record of the toolbar state, so it is flipped first and then
    ''' copied to Visible.
    ''' </summary>
    Private Sub MenuItem32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem32.Click
        'toggle toolbar1 visible /invisible
        MenuItem32.Checked = Not MenuItem32.Checked
        ToolBar1.Visible = MenuItem32.Checked
        'set the address bar location
        SetAddyBar()
    End Sub

    ''' <summary>
    ''' Same pattern as MenuItem32: the check mark drives StatusBar1.Visible.
    ''' </summary>
    Private Sub MenuItem33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem33.Click
        MenuItem33.Checked = Not MenuItem33.Checked
        StatusBar1.Visible = MenuItem33.Checked
    End Sub

    ''' <summary>
    ''' Copies the current selection through the control's command set.
    ''' </summary>
    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Try
            'copy selected text
            WB.ExecWB(OLECMDID.OLECMDID_COPY, OLECMDEXECOPT.OLECMDEXECOPT_DODEFAULT)
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Information, "Example Browser")
        End Try
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        'select all
        Try
            ' Passes the loaded document as the input argument and a new empty object as the
            ' output argument.
            WB.ExecWB(OLECMDID.OLECMDID_SELECTALL, OLECMDEXECOPT.OLECMDEXECOPT_DODEFAULT, WB.Document(), New Object)
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Information, "Example Browser")
        End Try
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        'show find dialog
        Find()
    End Sub

    ''' <summary>
    ''' Navigating with navOpenInNewWindow makes the control raise NewWindow2, whose NewFromMenu
    ''' branch opens a new WebBrowser form on CurUrl. When popups are blocked, the AllowPopups
    ''' branch runs first and no window opens.
    ''' </summary>
    Private Sub MenuItem30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem30.Click
        'open new window
        NewFromMenu = True
        WB.Navigate(CurUrl, BrowserNavConstants.navOpenInNewWindow)
    End Sub

    Private Sub MenuItem37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem37.Click
        'View source
        ViewSource()
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        ' Shown modeless, so each click opens another About form.
        Dim frm As New frmAbout
        'show about screen
        frm.Show()
    End Sub

    Private Sub MenuItem35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem35.Click
        Dim strTmp As String
        Try
            ' Opens the Favorites folder in the shell; failures are ignored.
            strTmp = Environment.GetFolderPath(Environment.SpecialFolder.Favorites)
            Process.Start(strTmp)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub MenuItem39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem39.Click
        Dim strTmp As String
        ' Opens the cookies folder in the shell.
        strTmp = Environment.GetFolderPath(Environment.SpecialFolder.Cookies)
        Process.Start(strTmp)
    End Sub

    Private Sub MenuItem40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem40.Click
        Dim strTmp As String
        Try
            ' Opens the history folder; same action as the tbHistory toolbar case, but with
            ' failures ignored.
            strTmp = Environment.GetFolderPath(Environment.SpecialFolder.History)
            Process.Start(strTmp)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub MenuItem44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem44.Click
        Dim strTmp As String
        ' Opens the internet cache folder in the shell.
        strTmp = Environment.GetFolderPath(Environment.SpecialFolder.InternetCache)
        Process.Start(strTmp)
    End Sub

    ''' <summary>
    ''' The address toolbar, combo and label share one check state, so they are always shown or
    ''' hidden together.
    ''' </summary>
    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        'show of hide address toolbar
        MenuItem16.Checked = Not MenuItem16.Checked
        ToolBar2.Visible = MenuItem16.Checked
        cmbURL.Visible = MenuItem16.Checked
        Label1.Visible = MenuItem16.Checked
        'Set the status and address bars location
        SetAddyBar()
    End Sub

    Private Sub MenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem23.Click
        'Add a favorite and refresh tree view
        Dim sh As New ShellUIHelper
        Try
            sh.AddFavorite(WB.LocationURL, WB.LocationName)
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
        sh = Nothing
        LoadFavorites()
    End Sub

    Private Sub MenuItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem24.Click
        'Open the organize favorites dialog and refresh the treeview
        Dim sh As New ShellUIHelper
        Try
            ' The organize dialog can rename, move or delete entries, so the tree is reloaded
            ' after it returns.
            sh.ShowBrowserUI("OrganizeFavorites", Nothing)
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
        sh = Nothing
        LoadFavorites()
    End Sub

    Private Sub MenuItem34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem34.Click
        Dim sh As New ShellUIHelper
        Try
            ' Privacy settings do not touch the favorites, so there is no reload here.
            sh.ShowBrowserUI("PrivacySettings", Nothing)
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
        sh = Nothing

    End Sub

    ''' <summary>
    ''' The bars are hidden before maximizing and shown again before restoring.
    ''' </summary>
    Private Sub MenuItem38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem38.Click
        'this will toggle the full screen view
        MenuItem38.Checked = Not MenuItem38.Checked
        ' Case False leaves full screen: the bars are shown, the window is restored, and
        ' SetAddyBar recomputes positions for the new size.
        Select Case MenuItem38.Checked
            Case False
                ToolBar1.Visible = True
                ToolBar2.Visible = True
                StatusBar1.Visible = True
                cmbURL.Visible = True
                Label1.Visible = True
                Me.WindowState = FormWindowState.Normal
                WB.FullScreen = False
                SetAddyBar()
            Case True
                ToolBar1.Visible = False
                ToolBar2.Visible = False
                StatusBar1.Visible = False
                cmbURL.Visible = False
                Label1.Visible = False
                WB.FullScreen = True
                Me.WindowState = FormWindowState.Maximized
                SetAddyBar()

        End Select
    End Sub

    Private Sub MenuItem42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem42.Click
        ' Same confirmation and delete path as MenuItem64.
        Me.KillAllCookies()
        Exit Sub
    End Sub

    Private Sub MenuItem51_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem51.Click
        ' The dialog result is not checked, so on cancel the preset Favorites path is used for the
        ' import.
        fBrowse.SelectedPath = Environment.GetFolderPath(Environment.SpecialFolder.Favorites)
        fBrowse.ShowDialog()

        Dim sh As New ShellUIHelper
        Try
            ' True means import from SelectedPath. The tree is not reloaded afterwards.
            sh.ImportExportFavorites(True, fBrowse.SelectedPath)
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
        sh = Nothing


    End Sub

    Private Sub MenuItem52_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem52.Click
        fBrowse.SelectedPath = Environment.GetFolderPath(Environment.SpecialFolder.Favorites)
        fBrowse.ShowDialog()
        Dim sh As New ShellUIHelper
        Try
            ' False exports to the chosen folder; as with import, a cancelled dialog leaves the
            ' Favorites path.
            sh.ImportExportFavorites(False, fBrowse.SelectedPath)
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
        sh = Nothing
    End Sub

    Private Sub MenuItem56_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem56.Click
        Try
            ' Same action as the Refresh toolbar button, with any error ignored.
            WB.Refresh()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub MenuItem50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem50.Click
        ' The event args wrap tbHome itself, so its Tag selects the "Home" case in the toolbar
        ' handler; the other three menu items reuse handlers the same way.
        ToolBar1_ButtonClick(ToolBar1, New ToolBarButtonClickEventArgs(tbHome))
    End Sub

    Private Sub MenuItem53_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem53.Click
        ToolBar1_ButtonClick(ToolBar1, New ToolBarButtonClickEventArgs(tbForward))
    End Sub

    Private Sub MenuItem54_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem54.Click
        ToolBar1_ButtonClick(ToolBar1, New ToolBarButtonClickEventArgs(tbBack))
    End Sub

    Private Sub MenuItem55_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem55.Click
        ToolBar1_ButtonClick(ToolBar1, New ToolBarButtonClickEventArgs(tbStop))
    End Sub

    Private Sub MenuItem60_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem60.Click
        Dim sh As New ShellUIHelper
        Try
            ' Adds the current URL as a desktop component of type "website"; the Nothing arguments
            ' leave its position and size to the shell.
            sh.AddDesktopComponent(WB.LocationURL, "website", Nothing, Nothing, Nothing, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
        sh = Nothing
    End Sub

    ''' <summary>
    ''' Rebuilds the favorites tree from disk. A single root node is created, then top-level folders
    ''' are added (each with LoadSubFolders filling it) before top-level files. Any exception stops
    ''' the load but keeps the nodes already added.
    ''' </summary>
    Private Sub LoadFavorites()
        Me.tvFavorites.Nodes.Clear()
        Me.tvFavorites.Nodes.Add("Favorites")
        Me.tvFavorites.Nodes(0).ImageIndex = 10
        Me.tvFavorites.Nodes(0).SelectedImageIndex = 10
        Dim mfolders As String()
        Dim mindex As Int16
        Dim ntmp As TreeNode
        Dim strtmp As String
        Dim strSplit As String()
        Dim objFinfo As FileInfo
        Try
            ' Folder nodes carry their full path in Tag; file nodes carry a URL. The double-click
            ' handler uses this difference to ignore folders.
            mfolders = Directory.GetDirectories(Environment.GetFolderPath(Environment.SpecialFolder.Favorites))
            For Each strtmp In mfolders
                ntmp = New TreeNode
                ' The last backslash segment is the folder name. Example: "C:\Fav\Links" splits
                ' into {"C:","Fav","Links"}, UBound is 2, so the text is "Links".
                strSplit = Split(strtmp, "\", -1, CompareMethod.Text)
                mindex = UBound(strSplit)
                ntmp.ImageIndex = 18
                ntmp.SelectedImageIndex = 19
                ntmp.Text = strSplit(mindex)
                ntmp.Tag = strtmp
                Me.tvFavorites.Nodes(0).Nodes.Add(ntmp)
                LoadSubFolders(ntmp, strtmp)
            Next
            mfolders = Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.Favorites))
            For Each strtmp In mfolders
                ' InStr returns 0 only when ".ini" is absent anywhere in the path
                ' (case-insensitive), so desktop.ini and any path containing ".ini" are skipped.
                If InStr(strtmp, ".ini", CompareMethod.Text) = 0 Then
                    ntmp = New TreeNode
                    objFinfo = New FileInfo(strtmp)
                    ' Splitting on ".url" case-insensitively keeps the part before it. Example:
                    ' "News.URL" gives {"News",""}, so the text is "News"; a name without ".url"
                    ' is kept whole.
                    strSplit = Split(objFinfo.Name, ".url", -1, CompareMethod.Text)
                    ntmp.Text = strSplit(0)
                    ntmp.ImageIndex = 16
                    ntmp.SelectedImageIndex = 16
                    ' Tag holds the URL from GetUrl, or Nothing when no URL line was found.
                    ntmp.Tag = GetUrl(strtmp)
                    Me.tvFavorites.Nodes(0).Nodes.Add(ntmp)
                End If
            Next
        Catch ex As Exception
        End Try
        ntmp = Nothing
    End Sub

    ''' <summary>
    ''' Fills one folder node. Its subfolders get nodes with no Tag and are not descended into, so
    ''' files appear at most one folder below the top level.
    ''' </summary>
    Private Sub LoadSubFolders(ByVal mNode As TreeNode, ByVal mPath As String)
        Dim mfolders As String()
        Dim mindex As Int16
        Dim ntmp As TreeNode
        Dim strtmp As String
        Dim strSplit As String()
        Dim objFinfo As FileInfo
        Try
            mfolders = Directory.GetDirectories(mPath)
            For Each strtmp In mfolders
                ntmp = New TreeNode
                ' Same last-segment naming as in LoadFavorites.
                strSplit = Split(strtmp, "\", -1, CompareMethod.Text)
                mindex = UBound(strSplit)

                ntmp.ImageIndex = 18
                ntmp.SelectedImageIndex = 19
                ntmp.Text = strSplit(mindex)
                mNode.Nodes.Add(ntmp)
            Next
            mfolders = Directory.GetFiles(mPath)
            For Each strtmp In mfolders
                ' Same ".ini" and ".url" rules as the top-level file loop.
                If InStr(strtmp, ".ini", CompareMethod.Text) = 0 Then
                    ntmp = New TreeNode
                    objFinfo = New FileInfo(strtmp)
                    strSplit = Split(objFinfo.Name, ".url", -1, CompareMethod.Text)
                    ntmp.Text = strSplit(0)
                    ntmp.ImageIndex = 16
                    ntmp.SelectedImageIndex = 16
                    ntmp.Tag = GetUrl(strtmp)
                    mNode.Nodes.Add(ntmp)
                End If
            Next
        Catch ex As Exception
        End Try
        ntmp = Nothing
    End Sub
    ''' <summary>
    ''' Reads a shortcut file into a hidden ListBox and returns the text after "URL=" on the first
    ''' line that starts with it (case-insensitive prefix). If no line matches, FindString gives -1,
    ''' Items(-1) throws, and the function returns Nothing.
    ''' </summary>
    Private Function GetUrl(ByVal mPath As String) As String
        Dim mFstream As FileStream
        Dim mlist As ListBox
        Dim msr As StreamReader
        Dim strBuffer As String
        Dim strArray As String()

        Try
            ' A missing or locked file throws here and the function returns Nothing.
            mFstream = New FileStream(mPath, FileMode.Open)
            msr = New StreamReader(mFstream)
            mlist = New ListBox()
            mlist.Items.Clear()
            Do
                strBuffer = msr.ReadLine
                If Not strBuffer Is Nothing Then
                    mlist.Items.Add(strBuffer)
                End If
            Loop While Not strBuffer Is Nothing
            ' A property section may come before [InternetShortcut], so the URL line is looked up.
            strArray = Split(mlist.Items(mlist.FindString("URL=")), "URL=", -1, CompareMethod.Text)
            GetUrl = strArray(1)
        Catch ex As Exception
        Finally
            ' The underlying stream is closed on both success and failure; mFstream is Nothing
            ' only when the open itself failed.
            If Not mFstream Is Nothing Then
                mFstream.Close()
            End If
            mFstream = Nothing
            msr = Nothing
            mlist = Nothing
        End Try
    End Function
    Private Sub tvFavorites_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvFavorites.AfterSelect
        ' Sets the shared CurNode for the favorites tree.
        CurNode = e.Node
    End Sub

    Private Sub tvFavorites_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvFavorites.DoubleClick
        If InStr(CurNode.Tag, "http://", CompareMethod.Text) OrElse InStr(CurNode.Tag, "https://", CompareMethod.Text) Then
            WB.Navigate(CurNode.Tag)
        End If
    End Sub

    ''' <summary>
    ''' The Add and Manage cases repeat MenuItem23 and MenuItem24, each followed by a reload; Close
    ''' only collapses the side panel.
    ''' </summary>
    Private Sub ToolBar3_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar3.ButtonClick
        'fvourites toolbar navigtion

        Select Case e.Button.Tag
            Case "Add"
                Dim sh As New ShellUIHelper
                Try
                    sh.AddFavorite(WB.LocationURL, WB.LocationName)
                Catch ex As Exception
                    MsgBox(ex.Message.ToString)
                End Try
                sh = Nothing
                LoadFavorites()
            Case "Manage"
                Dim sh As New ShellUIHelper
                Try
                    sh.ShowBrowserUI("OrganizeFavorites", Nothing)
                Catch ex As Exception
                    MsgBox(ex.Message.ToString)
                End Try
                sh = Nothing
                LoadFavorites()
            Case "Close"
                PanelLeft.Width = 0
        End Select
    End Sub

    Private Sub tvFavorites_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles tvFavorites.BeforeExpand
    End Sub

    ''' <summary>
    ''' Command ids 1, 2 and 3 for the cmdGUID group; ViewSource and Options take their values from
    ''' their order after Find, so inserting a member would change them.
    ''' </summary>
    Private Enum MiscCommandTarget
        Find = 1
        ViewSource
        Options
    End Enum

    ''' <summary>
    ''' One command group shared by ViewSource, Find and InternetOptions; each passes it with its
    ''' MiscCommandTarget id to Exec.
    ''' </summary>
    Private cmdGUID As New Guid("ED016940-BD5B-11CF-BA4E-00C04FD70816")
    ''' <summary>
    ''' Casts the loaded document to IOleCommandTarget and runs the ViewSource command. With no
    ''' document, ct is Nothing and Exec throws; a document without the interface fails the cast.
    ''' Both failures end in the message box.
    ''' </summary>
    Public Sub ViewSource()
        Try
            'if you want to run view source yourself vs. using IE...
            Dim ct As IOleCommandTarget
            ct = WB.Document 'need a commandtarget inteface pointer
            ct.Exec(cmdGUID, MiscCommandTarget.ViewSource, 0, Nothing, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Information, "PSC Example Browser")
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as ViewSource, with the Find id; MenuItem10 calls it.
    ''' </summary>
    Public Sub Find()
        Try
            Dim ct As IOleCommandTarget
            ct = WB.Document 'need a commandtarget inteface pointer
            ct.Exec(cmdGUID, MiscCommandTarget.Find, 0, Nothing, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Information, "PSC Example Browser")
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern again, with the Options id.
    ''' </summary>
    Public Sub InternetOptions()
        Try
            Dim ct As IOleCommandTarget
            ct = WB.Document 'need a commandtarget inteface pointer
            ct.Exec(cmdGUID, MiscCommandTarget.Options, 0, Nothing, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Information, "PSC Example Browser")
        End Try
    End Sub

    ''' <summary>
    ''' Records the target URL for later new-window requests and shows the busy indicators;
    ''' DocumentComplete hides them again.
    ''' </summary>
    Private Sub WB_BeforeNavigate2(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_BeforeNavigate2Event) Handles WB.BeforeNavigate2
        CurUrl = e.uRL
        pBar.Visible = True
        PicGlobe.Visible = True
    End Sub

    ''' <summary>
    ''' Updates the title, hides the progress bar, enables Back once the history list is long
    ''' enough, and puts the loaded URL in the address combo without duplicating it.
    ''' </summary>
    Private Sub WB_DocumentComplete(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_DocumentCompleteEvent) Handles WB.DocumentComplete
        Dim registered As Integer
        Me.Text = WB.LocationName + " - Sylenix Browser Example"
        pBar.Visible = False
        'enable the back button in the navigation toolbar as soon as we have entered more than one url
        If cmbURL.Items.Count > 1 Then
            ToolBar1.Buttons(0).Enabled = True
        End If
        'this will check the url to make sure it is not already in the url list and add it if necessary
        'if we do not check first and just add the items again as soon as we hit the select case
        'a duplicate will be added because the selected index changed event fires twice
        registered = cmbURL.FindStringExact(WB.LocationURL)

        ' FindStringExact ignores case, so URLs that differ only in case share one entry.
        If registered <> -1 Then
            'if we have already visited this site
            'display it as selected without adding any items
            cmbURL.Text = WB.LocationURL
        Else
            'if not
            cmbURL.Items.Add(WB.LocationURL) 'add it
            'display it
            cmbURL.Text = WB.LocationURL
        End If
        ' Hides the globe here; BeforeNavigate2 showed it, and the Stop case also hides it.
        PicGlobe.Visible = False
    End Sub

    ''' <summary>
    ''' Every branch cancels the control's own new window. The request is either refused with a beep
    ''' or reopened as a new instance of this form. NewFromMenu is Boolean, so the last ElseIf
    ''' always holds when it is reached.
    ''' </summary>
    Private Sub WB_NewWindow2(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_NewWindow2Event) Handles WB.NewWindow2

        Try
            If AllowPopups = False Then
                ' Blocking also clears NewFromMenu, so a later page popup is not treated as a menu
                ' request.
                e.cancel = True
                NewFromMenu = False
                Beep()
                Exit Sub

            ElseIf NewFromMenu = True Then
                NewFromMenu = False
                Dim frmNew As New WebBrowser
                ' Text is set before Show so the new form's Load skips GoHome.
                frmNew.Text = "New Window"
                frmNew.WB.Navigate(CurUrl)
                frmNew.Show()
                e.cancel = True
                Exit Sub

            ElseIf NewFromMenu = False Then
                Dim frmNew As New WebBrowser
                frmNew.Text = "New Window"
                ' The target is the URL last shown in the status bar (from StatusTextChange),
                ' since this handler does not read a URL from the event.
                frmNew.WB.Navigate(tmpURL)
                frmNew.Show()
                e.cancel = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Maximum is set first so Value is checked against the new range. Progress is -1 when the
    ''' download is done and may run past progressMax, so only the range is shown.
    ''' </summary>
    Private Sub WB_ProgressChange(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_ProgressChangeEvent) Handles WB.ProgressChange
        ' Example: progressMax 1000 and progress 1200 gives Value 1000; progress -1 leaves Value
        ' unchanged.
        pBar.Maximum = e.progressMax
        If e.progress >= 0 Then pBar.Value = Math.Min(e.progress, e.progressMax)
    End Sub

    ''' <summary>
    ''' Maps the lock state to an image from ImageList1 and a tooltip in status panel 4: image 8 for
    ''' unsecure, 13 for mixed, 14 for unknown, and 9 for every encrypted level. Values not listed
    ''' leave the panel unchanged, and exceptions such as a missing image index are swallowed.
    ''' </summary>
    Private Sub WB_SetSecureLockIcon(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_SetSecureLockIconEvent) Handles WB.SetSecureLockIcon
        'this event is used to receive information about the security of the currentlt loaded web page
        'the security code is passed to the event and then used in the selesct case
        'Ideally you would want to get the proper icon/images and insert them here
        Try
            Dim bmpTemp As Bitmap
            Dim icoTemp As Icon
            Select Case e.secureLockIcon
                Case SecureLockIconConstants.secureLockIconUnsecure 'no security
                    ' The list image is copied to a Bitmap so GetHicon can give an icon handle,
                    ' which Icon.FromHandle wraps for the panel.
                    bmpTemp = New Bitmap(ImageList1.Images(8))
                    icoTemp = Icon.FromHandle(bmpTemp.GetHicon)
                    StatusBar1.Panels(4).Icon = icoTemp
                    StatusBar1.Panels(4).ToolTipText = "No Security"
                Case SecureLockIconConstants.secureLockIconMixed 'mixed security
                    bmpTemp = New Bitmap(ImageList1.Images(13))
                    icoTemp = Icon.FromHandle(bmpTemp.GetHicon)
                    StatusBar1.Panels(4).Icon = icoTemp
                    StatusBar1.Panels(4).ToolTipText = "Mixed Security"
                Case SecureLockIconConstants.secureLockIconSecureUnknownBits 'unknown security
                    bmpTemp = New Bitmap(ImageList1.Images(14))
                    icoTemp = Icon.FromHandle(bmpTemp.GetHicon)
                    StatusBar1.Panels(4).Icon = icoTemp
                    StatusBar1.Panels(4).ToolTipText = "Unknown Security"
                Case SecureLockIconConstants.secureLockIconSecure40Bit 'secure more than 40 bit encryption
                    bmpTemp = New Bitmap(ImageList1.Images(9))
                    icoTemp = Icon.FromHandle(bmpTemp.GetHicon)
                    StatusBar1.Panels(4).Icon = icoTemp
                    StatusBar1.Panels(4).ToolTipText = "40Bit Security"
                Case SecureLockIconConstants.secureLockIconSecure56Bit 'secure more than 56 bit encryption
                    bmpTemp = New Bitmap(ImageList1.Images(9))
                    icoTemp = Icon.FromHandle(bmpTemp.GetHicon)
                    StatusBar1.Panels(4).Icon = icoTemp
                    StatusBar1.Panels(4).ToolTipText = "56Bit Security"

                Case SecureLockIconConstants.secureLockIconSecureFortezza
                    bmpTemp = New Bitmap(ImageList1.Images(9))
                    icoTemp = Icon.FromHandle(bmpTemp.GetHicon)
                    StatusBar1.Panels(4).Icon = icoTemp
                    StatusBar1.Panels(4).ToolTipText = "Fortezza Security"

                Case SecureLockIconConstants.secureLockIconSecure128Bit 'secure more than 128 bit encryption
                    bmpTemp = New Bitmap(ImageList1.Images(9))
                    icoTemp = Icon.FromHandle(bmpTemp.GetHicon)
                    StatusBar1.Panels(4).Icon = icoTemp
                    StatusBar1.Panels(4).ToolTipText = "128Bit Security"


            End Select
        Catch ex As Exception
            'make sure the program does not crash!!!
        End Try
    End Sub

    ''' <summary>
    ''' Any status text containing "/" replaces tmpURL, so text without a slash (for example "Done")
    ''' keeps the previous value. The InStr position is used as a Boolean: nonzero means found.
    ''' </summary>
    Private Sub WB_StatusTextChange(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_StatusTextChangeEvent) Handles WB.StatusTextChange
        'set the statusbar text and temp url var
        If InStr(e.text, "/", CompareMethod.Text) Then
            'this var is used when opening a new window from a link in our existing window
            'we can capture the url in the status bar and use it to open the new window
            tmpURL = e.text
        End If
        ' Every status text is shown, whether or not it replaced tmpURL.
        StatusBar1.Panels(0).Text = e.text
    End Sub

    ''' <summary>
    ''' Tab 0 enables ToolBarButton8 and ToolBarButton9, and tab 1 disables them; any other index
    ''' leaves them as they were.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        Select Case TabControl1.SelectedIndex
            Case 0
                ToolBarButton8.Enabled = True
                ToolBarButton9.Enabled = True
            Case 1
                ToolBarButton8.Enabled = False
                ToolBarButton9.Enabled = False
        End Select
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Panel 2 shows the time and panel 3 the date, both in the current culture's short
        ' formats, refreshed on each tick.
        StatusBar1.Panels(2).Text = Date.Now.ToShortTimeString
        StatusBar1.Panels(3).Text = Date.Now.ToShortDateString
    End Sub

    ''' <summary>
    ''' Places the address label at ToolBar2's first button, 2 pixels below the toolbar top, with
    ''' the combo to its right and 2 pixels lower. Example: toolbar top 40 puts the label at 42 and
    ''' the combo at 44.
    ''' </summary>
    Private Sub SetAddyBar()
        'this is used to place the two toolbars and combobox in the correct place on the screen
        'ADDRESS BAR

        Label1.Left = ToolBar2.Buttons(0).Rectangle.Left
        Label1.Top = ToolBar2.Top + 2
        cmbURL.Left = Label1.Left + Label1.Width

        cmbURL.Top = Label1.Top + 2

    End Sub

    ''' <summary>
    ''' Places the progress bar inside status panel 1. Example: panel 0 width 300 and panel 1 width
    ''' 150 give Left 305 and Width 140.
    ''' </summary>
    Private Sub SetPBar()
        'set the progress bar location
        pBar.Top = (StatusBar1.Top) + 5
        pBar.Width = StatusBar1.Panels(1).Width - 10
        pBar.Left = StatusBar1.Panels(0).Width + 5
        ' The bar is a separate control over the status bar, so it is raised to draw on top.
        pBar.BringToFront()
    End Sub

    ''' <summary>
    ''' Rebuilds the cookies tree from the cookies folder with one root node. Only files whose path
    ''' contains ".txt" (case-insensitive) are listed; each shows its file name and carries its full
    ''' path in Tag. The tree is expanded even after an error.
    ''' </summary>
    Private Sub LoadCookies()


        tvCookies.Nodes.Clear()
        tvCookies.Nodes.Add("Cookies")
        tvCookies.Nodes(0).ImageIndex = 20
        tvCookies.Nodes(0).SelectedImageIndex = 20
        Dim mfiles As String()
        Dim mindex As Int16
        Dim ntmp As TreeNode
        Dim strFile As String
        Dim strSplit As String()
        Try
            mfiles = Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.Cookies))
            For Each strFile In mfiles
                If InStr(strFile, ".txt", CompareMethod.Text) Then

                    ntmp = New TreeNode
                    ' Last backslash segment as the node text, as in LoadFavorites.
                    strSplit = Split(strFile, "\", -1, CompareMethod.Text)
                    mindex = UBound(strSplit)
                    ntmp.ImageIndex = 20
                    ntmp.SelectedImageIndex = 20
                    ntmp.Tag = strFile
                    ntmp.Text = strSplit(mindex)
                    Me.tvCookies.Nodes(0).Nodes.Add(ntmp)
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Example Browser", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ntmp = Nothing
        Me.tvCookies.ExpandAll()

    End Sub

    Private Sub tvCookies_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvCookies.DoubleClick
        ' Opens the last selected node's Tag through the shell. CurNode is shared, so this is
        ' whichever node either tree selected last.
        If Not CurNode.Tag = Nothing Then
            Process.Start(CurNode.Tag)
        End If
    End Sub

    ''' <summary>
    ''' Sets the shared CurNode for the cookies tree.
    ''' </summary>
    Private Sub tvCookies_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvCookies.AfterSelect
        CurNode = e.Node
    End Sub

    ''' <summary>
    ''' Deletes every ".txt" file in the cookies folder, but only when the user answers Yes. The
    ''' first failing delete stops the loop and reports the error instead of the success message.
    ''' </summary>
    Private Sub KillAllCookies()
        If MessageBox.Show("Are you sure you want to delete all cookie's?", "Delete Cookies? ", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = DialogResult.Yes Then
            Dim mfiles As String()
            Dim strFile As String

            Try
                mfiles = Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.Cookies))
                For Each strFile In mfiles
                    If InStr(strFile, ".txt", CompareMethod.Text) Then
                        File.Delete(strFile)
                    End If
                Next
                MessageBox.Show("All cookie's succesfully deleted", "Cookie Killer", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MsgBox(ex.Message.ToString, MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Example Browser")
            End Try
        End If
        ' Reloads the tree whatever the answer, so it always matches the folder afterwards.
        Me.LoadCookies()
    End Sub

    Private Sub MenuItem64_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem64.Click
        ' Same path as MenuItem42.
        Me.KillAllCookies()
    End Sub

    Private Sub MenuItem61_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem61.Click
        Try
            ' Acts only while the cookies tab (index 1) is selected, because CurNode may hold a
            ' favorites node whose Tag is a URL or folder path.
            If Not CurNode.Tag Is Nothing Then
                If TabControl1.SelectedIndex = 1 Then
                    Process.Start(CurNode.Tag)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Example Browser", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub MenuItem63_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem63.Click
        Try
            If Not CurNode.Tag Is Nothing Then
                If TabControl1.SelectedIndex = 1 Then
                    ' Deletes only the selected file after a Yes, then reloads the tree even when
                    ' nothing was deleted.
                    If MessageBox.Show("Are you sure you want to delete cookie " & CurNode.Text & "?", "Delete Cookies? ", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = DialogResult.Yes Then
                        File.Delete(CurNode.Tag)
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Example Browser", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.LoadCookies()
    End Sub

    Private Sub miScreenshot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miScreenshot.Click
        ' Shows the capture options dialog modally.
        Dim opt As New ScreenshotOptions
        opt.ShowDialog()
    End Sub

    Private Sub pbScreenshot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbScreenshot.Click
        ' Any running recording is aborted first, and Join waits for the thread to end, so a click
        ' stops the current loop before anything else.
        If Not mthread Is Nothing Then
            If mthread.IsAlive Then
                mthread.Abort()
                mthread.Join()
            End If
        End If
        'start recording
        If cfg.GetSetting("Record") Then
            mthread = New Thread(AddressOf Record)
            mthread.Start()
        Else
            'take screenshot
            Call TakeScreenshot()
        End If
    End Sub

    ''' <summary>
    ''' Runs on mthread until it is aborted; each pass captures once and then sleeps for RecordRate
    ''' seconds.
    ''' </summary>
    Public Sub Record()
        Do While 1 = 1
            'take screenshot
            Call TakeScreenshot()
            'pause
            Thread.Sleep(CInt(cfg.GetSetting("RecordRate")) * 1000)
        Loop
    End Sub

    ''' <summary>
    ''' Captures a screen area derived from the form's bounds with fixed offsets and sends it to the
    ''' destination named by the Format setting. Example: a form at (100,50) sized 800x600 gives x
    ''' 105, y 148, width 774 and height 470.
    ''' </summary>
    Public Sub TakeScreenshot()
        Dim bmp As Image = Nothing
        Dim output As Fusion8Design.Cropper.CaptureOutput = Nothing
        Dim intY As Integer
        Dim intX As Integer
        Dim intWidth As Integer
        Dim intHeight As Integer
        intX = Me.Left + 5
        intY = Me.Top + 98
        intWidth = Me.Width - 26
        intHeight = Me.Height - 130
        Try
            bmp = Fusion8Design.Win32.Desktop.GetBitmap(intX, intY, intWidth, intHeight)
            output = New Fusion8Design.Cropper.CaptureOutput(bmp)
            Dim strFormat As String = cfg.GetSetting("Format")
            Dim blnThumbnail As Boolean = cfg.GetSetting("Thumbnail")

            ' "Clipboard" and "Printer" are special destinations; any other value (the default
            ' "Bmp") is passed to SaveToFile as a format name with the thumbnail size and flag.
            Select Case strFormat
                Case "Clipboard"
                    output.SaveToClipboard()
                Case "Printer"
                    output.Print()
                Case Else
                    output.SaveToFile(strFormat, cfg.GetSetting("ThumbMaxSize"), blnThumbnail)

            End Select

        Catch ex As Exception
            ' The full exception text is shown; the Finally block still runs afterwards.
            MsgBox(ex.ToString)
        Finally
            ' Both objects are disposed whether the capture succeeded or not; either one is still
            ' Nothing if it was never created.
            If Not (bmp Is Nothing) Then
                bmp.Dispose()
            End If
            If Not (output Is Nothing) Then
                output.Dispose()
            End If

        End Try
    End Sub

    ''' <summary>
    ''' Stops recording before the form closes. If recording never started, mthread is Nothing and
    ''' the resulting exception is silently caught.
    ''' </summary>
    Private Sub WebBrowser_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            mthread.Abort()
            mthread.Join()
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Recording thread started by pbScreenshot_Click; it stays Nothing until the first recording.
    ''' </summary>
    Dim mthread As Thread

    ''' <summary>
    ''' Sequential layout so the structure's fields are passed to COM in declared order; it appears
    ''' only in QueryStatus.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential)> Public Structure OLECMD
        Dim cmdID As Long
        Dim cmdf As ULong
    End Structure
    ''' <summary>
    ''' Sequential layout for the text argument of QueryStatus.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential)> Public Structure OLECMDTEXT
        Dim cmdtextf As UInteger
        Dim cwActual As UInteger
        Dim cwBuf As UInteger
        Dim rgwz As Char
    End Structure

    ''' <summary>
    ''' COM import of the command target interface, identified by its GUID attribute. As an
    ''' IUnknown-based interface, calls bind by method order, so QueryStatus must stay declared
    ''' before Exec.
    ''' </summary>
    <System.Runtime.InteropServices.ComImportAttribute()> <System.Runtime.InteropServices.GuidAttribute("b722bccb-4e68-101b-a2bc-00aa00404770")> <System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)> Public Interface IOleCommandTarget
        Sub QueryStatus(ByRef pguidCmdGroup As System.Guid, ByVal cCmds As UInteger, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPArray, SizeParamIndex:=1)> ByVal prgCmds As OLECMD, ByRef pCmdText As OLECMDTEXT)

        ''' <summary>
        ''' ViewSource, Find and InternetOptions call this with option 0 and Nothing for both the
        ''' input and output arguments.
        ''' </summary>
        Sub Exec(ByRef pguidCmdGroup As System.Guid, ByVal nCmdId As UInteger, ByVal nCmdExecOpt As UInteger, ByRef pvaIn As Object, ByRef pvaOut As Object)
    End Interface
End Class
