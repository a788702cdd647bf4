Partial Public Class WebBrowser
    Inherits System.Windows.Forms.Form

    Friend WithEvents MenuItem51 As System.Windows.Forms.MenuItem
    Friend WithEvents fBrowse As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents MenuItem48 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem49 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem47 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem46 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem50 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem53 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem54 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem45 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem55 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem42 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem56 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem57 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem41 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem38 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem34 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem58 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem28 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem25 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem59 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem24 As System.Windows.Forms.MenuItem
    Friend WithEvents sDia As System.Windows.Forms.SaveFileDialog
    Friend WithEvents MenuItem60 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem23 As System.Windows.Forms.MenuItem
    Friend WithEvents MainPanel As System.Windows.Forms.Panel
    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents WB As AxSHDocVw.AxWebBrowser
    Friend WithEvents sbSecure As System.Windows.Forms.StatusBarPanel
    Friend WithEvents PanelLeft As System.Windows.Forms.Panel
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBar3 As System.Windows.Forms.ToolBar
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents cmbURL As System.Windows.Forms.ComboBox
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tvFavorites As System.Windows.Forms.TreeView
    Friend WithEvents tbGo As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton8 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBar2 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton9 As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents PicGlobe As System.Windows.Forms.PictureBox
    Friend WithEvents ToolBarButton7 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton10 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbHistory As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton11 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbPrint As System.Windows.Forms.ToolBarButton
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents tbFavs As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tvCookies As System.Windows.Forms.TreeView
    Friend WithEvents cmCookies As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem44 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem43 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem40 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem61 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem63 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem39 As System.Windows.Forms.MenuItem
    Friend WithEvents pbScreenshot As System.Windows.Forms.PictureBox
    Friend WithEvents MenuItem35 As System.Windows.Forms.MenuItem
    Friend WithEvents cdlOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents MenuItem37 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem36 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem33 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem32 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem31 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem64 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem30 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem29 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem65 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem27 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem26 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem66 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem22 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem21 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem20 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem67 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents miScreenshot As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents sbStatus As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbPBar As System.Windows.Forms.StatusBarPanel
    Friend WithEvents MenuItem52 As System.Windows.Forms.MenuItem
    Friend WithEvents sbTime As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbDate As System.Windows.Forms.StatusBarPanel
    Friend WithEvents tbBack As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbForward As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbStop As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbRefresh As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents tbHome As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbSearch As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbPopup As System.Windows.Forms.ToolBarButton
    Friend WithEvents pBar As System.Windows.Forms.ProgressBar
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(WebBrowser))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem30 = New System.Windows.Forms.MenuItem
        Me.MenuItem15 = New System.Windows.Forms.MenuItem
        Me.MenuItem18 = New System.Windows.Forms.MenuItem
        Me.MenuItem19 = New System.Windows.Forms.MenuItem
        Me.MenuItem20 = New System.Windows.Forms.MenuItem
        Me.MenuItem21 = New System.Windows.Forms.MenuItem
        Me.MenuItem22 = New System.Windows.Forms.MenuItem
        Me.MenuItem59 = New System.Windows.Forms.MenuItem
        Me.MenuItem58 = New System.Windows.Forms.MenuItem
        Me.MenuItem60 = New System.Windows.Forms.MenuItem
        Me.MenuItem26 = New System.Windows.Forms.MenuItem
        Me.MenuItem27 = New System.Windows.Forms.MenuItem
        Me.MenuItem47 = New System.Windows.Forms.MenuItem
        Me.MenuItem46 = New System.Windows.Forms.MenuItem
        Me.MenuItem51 = New System.Windows.Forms.MenuItem
        Me.MenuItem52 = New System.Windows.Forms.MenuItem
        Me.MenuItem48 = New System.Windows.Forms.MenuItem
        Me.MenuItem29 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.MenuItem31 = New System.Windows.Forms.MenuItem
        Me.MenuItem32 = New System.Windows.Forms.MenuItem
        Me.MenuItem33 = New System.Windows.Forms.MenuItem
        Me.MenuItem16 = New System.Windows.Forms.MenuItem
        Me.MenuItem36 = New System.Windows.Forms.MenuItem
        Me.MenuItem28 = New System.Windows.Forms.MenuItem
        Me.MenuItem35 = New System.Windows.Forms.MenuItem
        Me.MenuItem39 = New System.Windows.Forms.MenuItem
        Me.MenuItem40 = New System.Windows.Forms.MenuItem
        Me.MenuItem44 = New System.Windows.Forms.MenuItem
        Me.MenuItem43 = New System.Windows.Forms.MenuItem
        Me.MenuItem49 = New System.Windows.Forms.MenuItem
        Me.MenuItem50 = New System.Windows.Forms.MenuItem
        Me.MenuItem53 = New System.Windows.Forms.MenuItem
        Me.MenuItem54 = New System.Windows.Forms.MenuItem
        Me.MenuItem55 = New System.Windows.Forms.MenuItem
        Me.MenuItem56 = New System.Windows.Forms.MenuItem
        Me.MenuItem57 = New System.Windows.Forms.MenuItem
        Me.MenuItem37 = New System.Windows.Forms.MenuItem
        Me.MenuItem34 = New System.Windows.Forms.MenuItem
        Me.MenuItem38 = New System.Windows.Forms.MenuItem
        Me.MenuItem17 = New System.Windows.Forms.MenuItem
        Me.MenuItem23 = New System.Windows.Forms.MenuItem
        Me.MenuItem24 = New System.Windows.Forms.MenuItem
        Me.MenuItem25 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.MenuItem41 = New System.Windows.Forms.MenuItem
        Me.MenuItem42 = New System.Windows.Forms.MenuItem
        Me.MenuItem45 = New System.Windows.Forms.MenuItem
        Me.miScreenshot = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.tbBack = New System.Windows.Forms.ToolBarButton
        Me.tbForward = New System.Windows.Forms.ToolBarButton
        Me.tbStop = New System.Windows.Forms.ToolBarButton
        Me.tbRefresh = New System.Windows.Forms.ToolBarButton
        Me.tbHome = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.tbPopup = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton
        Me.tbSearch = New System.Windows.Forms.ToolBarButton
        Me.tbFavs = New System.Windows.Forms.ToolBarButton
        Me.tbHistory = New System.Windows.Forms.ToolBarButton
        Me.tbPrint = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton7 = New System.Windows.Forms.ToolBarButton
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.sbStatus = New System.Windows.Forms.StatusBarPanel
        Me.sbPBar = New System.Windows.Forms.StatusBarPanel
        Me.sbTime = New System.Windows.Forms.StatusBarPanel
        Me.sbDate = New System.Windows.Forms.StatusBarPanel
        Me.sbSecure = New System.Windows.Forms.StatusBarPanel
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.pBar = New System.Windows.Forms.ProgressBar
        Me.cdlOpen = New System.Windows.Forms.OpenFileDialog
        Me.PicGlobe = New System.Windows.Forms.PictureBox
        Me.ToolBar2 = New System.Windows.Forms.ToolBar
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.tbGo = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton
        Me.cmbURL = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.sDia = New System.Windows.Forms.SaveFileDialog
        Me.fBrowse = New System.Windows.Forms.FolderBrowserDialog
        Me.PanelLeft = New System.Windows.Forms.Panel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.tvFavorites = New System.Windows.Forms.TreeView
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.tvCookies = New System.Windows.Forms.TreeView
        Me.cmCookies = New System.Windows.Forms.ContextMenu
        Me.MenuItem61 = New System.Windows.Forms.MenuItem
        Me.MenuItem65 = New System.Windows.Forms.MenuItem
        Me.MenuItem63 = New System.Windows.Forms.MenuItem
        Me.MenuItem66 = New System.Windows.Forms.MenuItem
        Me.MenuItem64 = New System.Windows.Forms.MenuItem
        Me.MenuItem67 = New System.Windows.Forms.MenuItem
        Me.ToolBar3 = New System.Windows.Forms.ToolBar
        Me.ToolBarButton8 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton9 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton10 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton11 = New System.Windows.Forms.ToolBarButton
        Me.MainPanel = New System.Windows.Forms.Panel
        Me.WB = New AxSHDocVw.AxWebBrowser
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.pbScreenshot = New System.Windows.Forms.PictureBox
        CType(Me.sbStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbPBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbSecure, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelLeft.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.MainPanel.SuspendLayout()
        CType(Me.WB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem3, Me.MenuItem31, Me.MenuItem17, Me.MenuItem4, Me.MenuItem5})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2, Me.MenuItem15, Me.MenuItem18, Me.MenuItem19, Me.MenuItem20, Me.MenuItem21, Me.MenuItem22, Me.MenuItem59, Me.MenuItem58, Me.MenuItem26, Me.MenuItem27, Me.MenuItem47, Me.MenuItem46, Me.MenuItem48, Me.MenuItem29})
        Me.MenuItem1.Text = "File"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 0
        Me.MenuItem2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem30})
        Me.MenuItem2.Text = "New"
        '
        'MenuItem30
        '
        Me.MenuItem30.Index = 0
        Me.MenuItem30.Shortcut = System.Windows.Forms.Shortcut.CtrlN
        Me.MenuItem30.Text = "Window"
        '
        'MenuItem15
        '
        Me.MenuItem15.Index = 1
        Me.MenuItem15.Shortcut = System.Windows.Forms.Shortcut.CtrlO
        Me.MenuItem15.Text = "Open"
        '
        'MenuItem18
        '
        Me.MenuItem18.Index = 2
        Me.MenuItem18.Text = "Save As..."
        '
        'MenuItem19
        '
        Me.MenuItem19.Index = 3
        Me.MenuItem19.Text = "-"
        '
        'MenuItem20
        '
        Me.MenuItem20.Index = 4
        Me.MenuItem20.Text = "Page Setup..."
        '
        'MenuItem21
        '
        Me.MenuItem21.Index = 5
        Me.MenuItem21.Shortcut = System.Windows.Forms.Shortcut.CtrlP
        Me.MenuItem21.Text = "Print"
        '
        'MenuItem22
        '
        Me.MenuItem22.Index = 6
        Me.MenuItem22.Text = "Print Preview..."
        '
        'MenuItem59
        '
        Me.MenuItem59.Index = 7
        Me.MenuItem59.Text = "-"
        '
        'MenuItem58
        '
        Me.MenuItem58.Index = 8
        Me.MenuItem58.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem60})
        Me.MenuItem58.Text = "Send"
        '
        'MenuItem60
        '
        Me.MenuItem60.Index = 0
        Me.MenuItem60.Text = "Shortcut to Desktop"
        '
        'MenuItem26
        '
        Me.MenuItem26.Index = 9
        Me.MenuItem26.Text = "-"
        '
        'MenuItem27
        '
        Me.MenuItem27.Index = 10
        Me.MenuItem27.Text = "Properties"
        '
        'MenuItem47
        '
        Me.MenuItem47.Index = 11
        Me.MenuItem47.Text = "-"
        '
        'MenuItem46
        '
        Me.MenuItem46.Index = 12
        Me.MenuItem46.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem51, Me.MenuItem52})
        Me.MenuItem46.Text = "Import and Export..."
        '
        'MenuItem51
        '
        Me.MenuItem51.Index = 0
        Me.MenuItem51.Text = "Import"
        '
        'MenuItem52
        '
        Me.MenuItem52.Index = 1
        Me.MenuItem52.Text = "Export"
        '
        'MenuItem48
        '
        Me.MenuItem48.Index = 13
        Me.MenuItem48.Text = "-"
        '
        'MenuItem29
        '
        Me.MenuItem29.Index = 14
        Me.MenuItem29.Text = "Close"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 1
        Me.MenuItem3.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem7, Me.MenuItem8, Me.MenuItem9, Me.MenuItem12, Me.MenuItem11, Me.MenuItem13, Me.MenuItem10})
        Me.MenuItem3.Text = "Edit"
        '
        'MenuItem7
        '
        Me.MenuItem7.Enabled = False
        Me.MenuItem7.Index = 0
        Me.MenuItem7.Text = "Cut"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 1
        Me.MenuItem8.Text = "Copy"
        '
        'MenuItem9
        '
        Me.MenuItem9.Enabled = False
        Me.MenuItem9.Index = 2
        Me.MenuItem9.Text = "Paste"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 3
        Me.MenuItem12.Text = "-"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 4
        Me.MenuItem11.Shortcut = System.Windows.Forms.Shortcut.CtrlA
        Me.MenuItem11.Text = "Select All"
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 5
        Me.MenuItem13.Text = "-"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 6
        Me.MenuItem10.Shortcut = System.Windows.Forms.Shortcut.CtrlF
        Me.MenuItem10.Text = "Find (On this page)..."
        '
        'MenuItem31
        '
        Me.MenuItem31.Index = 2
        Me.MenuItem31.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem32, Me.MenuItem33, Me.MenuItem16, Me.MenuItem36, Me.MenuItem28, Me.MenuItem43, Me.MenuItem49, Me.MenuItem55, Me.MenuItem56, Me.MenuItem57, Me.MenuItem37, Me.MenuItem34, Me.MenuItem38})
        Me.MenuItem31.Text = "View"
        '
        'MenuItem32
        '
        Me.MenuItem32.Checked = True
        Me.MenuItem32.Index = 0
        Me.MenuItem32.Text = "Toolbar"
        '
        'MenuItem33
        '
        Me.MenuItem33.Checked = True
        Me.MenuItem33.Index = 1
        Me.MenuItem33.Text = "Statusbar"
        '
        'MenuItem16
        '
        Me.MenuItem16.Checked = True
        Me.MenuItem16.Index = 2
        Me.MenuItem16.Text = "Address Bar"
        '
        'MenuItem36
        '
        Me.MenuItem36.Index = 3
        Me.MenuItem36.Text = "-"
        '
        'MenuItem28
        '
        Me.MenuItem28.Index = 4
        Me.MenuItem28.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem35, Me.MenuItem39, Me.MenuItem40, Me.MenuItem44})
        Me.MenuItem28.Text = "Folders"
        '
        'MenuItem35
        '
        Me.MenuItem35.Index = 0
        Me.MenuItem35.Text = "Favorites Folder"
        '
        'MenuItem39
        '
        Me.MenuItem39.Index = 1
        Me.MenuItem39.Text = "Cookie Folder"
        '
        'MenuItem40
        '
        Me.MenuItem40.Index = 2
        Me.MenuItem40.Text = "History Folder"
        '
        'MenuItem44
        '
        Me.MenuItem44.Index = 3
        Me.MenuItem44.Text = "Internet Cache"
        '
        'MenuItem43
        '
        Me.MenuItem43.Index = 5
        Me.MenuItem43.Text = "-"
        '
        'MenuItem49
        '
        Me.MenuItem49.Index = 6
        Me.MenuItem49.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem50, Me.MenuItem53, Me.MenuItem54})
        Me.MenuItem49.Text = "Go to"
        '
        'MenuItem50
        '
        Me.MenuItem50.Index = 0
        Me.MenuItem50.Text = "Home"
        '
        'MenuItem53
        '
        Me.MenuItem53.Index = 1
        Me.MenuItem53.Text = "Forward"
        '
        'MenuItem54
        '
        Me.MenuItem54.Index = 2
        Me.MenuItem54.Text = "Back"
        '
        'MenuItem55
        '
        Me.MenuItem55.Index = 7
        Me.MenuItem55.Shortcut = System.Windows.Forms.Shortcut.F1
        Me.MenuItem55.Text = "Stop"
        '
        'MenuItem56
        '
        Me.MenuItem56.Index = 8
        Me.MenuItem56.Shortcut = System.Windows.Forms.Shortcut.F5
        Me.MenuItem56.Text = "Refresh"
        '
        'MenuItem57
        '
        Me.MenuItem57.Index = 9
        Me.MenuItem57.Text = "-"
        '
        'MenuItem37
        '
        Me.MenuItem37.Index = 10
        Me.MenuItem37.Text = "Source"
        '
        'MenuItem34
        '
        Me.MenuItem34.Index = 11
        Me.MenuItem34.Text = "Privacy Report..."
        '
        'MenuItem38
        '
        Me.MenuItem38.Index = 12
        Me.MenuItem38.Shortcut = System.Windows.Forms.Shortcut.F11
        Me.MenuItem38.Text = "Full Screen"
        '
        'MenuItem17
        '
        Me.MenuItem17.Index = 3
        Me.MenuItem17.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem23, Me.MenuItem24, Me.MenuItem25})
        Me.MenuItem17.Text = "Favorites"
        '
        'MenuItem23
        '
        Me.MenuItem23.Index = 0
        Me.MenuItem23.Text = "Add to Favorites..."
        '
        'MenuItem24
        '
        Me.MenuItem24.Index = 1
        Me.MenuItem24.Text = "Organize Favorites..."
        '
        'MenuItem25
        '
        Me.MenuItem25.Index = 2
        Me.MenuItem25.Text = "-"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 4
        Me.MenuItem4.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem14, Me.MenuItem41, Me.MenuItem42, Me.MenuItem45, Me.miScreenshot})
        Me.MenuItem4.Text = "Tools"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 0
        Me.MenuItem14.Text = "Internet Options"
        '
        'MenuItem41
        '
        Me.MenuItem41.Index = 1
        Me.MenuItem41.Text = "-"
        '
        'MenuItem42
        '
        Me.MenuItem42.Index = 2
        Me.MenuItem42.Text = "Cookie Killer"
        '
        'MenuItem45
        '
        Me.MenuItem45.Index = 3
        Me.MenuItem45.Text = "-"
        '
        'miScreenshot
        '
        Me.miScreenshot.Index = 4
        Me.miScreenshot.Text = "Screenshot Options"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 5
        Me.MenuItem5.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem6})
        Me.MenuItem5.Text = "Help"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 0
        Me.MenuItem6.Text = "About"
        '
        'ToolBar1
        '
        Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar1.AutoSize = False
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbBack, Me.tbForward, Me.tbStop, Me.tbRefresh, Me.tbHome, Me.ToolBarButton1, Me.tbPopup, Me.ToolBarButton6, Me.tbSearch, Me.tbFavs, Me.tbHistory, Me.tbPrint, Me.ToolBarButton7})
        Me.ToolBar1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(688, 28)
        Me.ToolBar1.TabIndex = 0
        Me.ToolBar1.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'tbBack
        '
        Me.tbBack.Enabled = False
        Me.tbBack.ImageIndex = 7
        Me.tbBack.Tag = "Back"
        Me.tbBack.Text = "Back"
        Me.tbBack.ToolTipText = "Back"
        '
        'tbForward
        '
        Me.tbForward.Enabled = False
        Me.tbForward.ImageIndex = 4
        Me.tbForward.Tag = "Forward"
        Me.tbForward.Text = "Forward"
        Me.tbForward.ToolTipText = "Forward"
        '
        'tbStop
        '
        Me.tbStop.ImageIndex = 5
        Me.tbStop.Tag = "Stop"
        Me.tbStop.ToolTipText = "Stop"
        '
        'tbRefresh
        '
        Me.tbRefresh.ImageIndex = 3
        Me.tbRefresh.Tag = "Refresh"
        Me.tbRefresh.ToolTipText = "Refresh"
        '
        'tbHome
        '
        Me.tbHome.ImageIndex = 6
        Me.tbHome.Tag = "Home"
        Me.tbHome.ToolTipText = "Home"
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tbPopup
        '
        Me.tbPopup.ImageIndex = 2
        Me.tbPopup.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.tbPopup.Tag = "Popup"
        Me.tbPopup.ToolTipText = "Enable / Disable pop-ups"
        '
        'ToolBarButton6
        '
        Me.ToolBarButton6.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tbSearch
        '
        Me.tbSearch.ImageIndex = 0
        Me.tbSearch.Tag = "Search"
        Me.tbSearch.Text = "Search"
        Me.tbSearch.ToolTipText = "Search"
        '
        'tbFavs
        '
        Me.tbFavs.ImageIndex = 10
        Me.tbFavs.Tag = "tbFavs"
        Me.tbFavs.Text = "Favorites"
        Me.tbFavs.ToolTipText = "Favorites Folder"
        '
        'tbHistory
        '
        Me.tbHistory.ImageIndex = 12
        Me.tbHistory.Tag = "tbHistory"
        Me.tbHistory.Text = "History"
        Me.tbHistory.ToolTipText = "View history folder"
        '
        'tbPrint
        '
        Me.tbPrint.ImageIndex = 11
        Me.tbPrint.Tag = "tbPrint"
        Me.tbPrint.Text = "Print"
        Me.tbPrint.ToolTipText = "Print current webpage"
        '
        'ToolBarButton7
        '
        Me.ToolBarButton7.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'StatusBar1
        '
        Me.StatusBar1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusBar1.Location = New System.Drawing.Point(0, 334)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.sbStatus, Me.sbPBar, Me.sbTime, Me.sbDate, Me.sbSecure})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(688, 24)
        Me.StatusBar1.TabIndex = 1
        '
        'sbStatus
        '
        Me.sbStatus.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.sbStatus.Width = 436
        '
        'sbPBar
        '
        Me.sbPBar.Width = 200
        '
        'sbTime
        '
        Me.sbTime.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.sbTime.Width = 10
        '
        'sbDate
        '
        Me.sbDate.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.sbDate.Width = 10
        '
        'sbSecure
        '
        Me.sbSecure.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.sbSecure.MinWidth = 16
        Me.sbSecure.Width = 16
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'pBar
        '
        Me.pBar.Location = New System.Drawing.Point(280, 340)
        Me.pBar.Name = "pBar"
        Me.pBar.Size = New System.Drawing.Size(184, 16)
        Me.pBar.TabIndex = 5
        Me.pBar.Visible = False
        '
        'PicGlobe
        '
        Me.PicGlobe.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PicGlobe.BackColor = System.Drawing.Color.Transparent
        Me.PicGlobe.Image = CType(resources.GetObject("PicGlobe.Image"), System.Drawing.Image)
        Me.PicGlobe.Location = New System.Drawing.Point(656, 2)
        Me.PicGlobe.Name = "PicGlobe"
        Me.PicGlobe.Size = New System.Drawing.Size(24, 24)
        Me.PicGlobe.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicGlobe.TabIndex = 12
        Me.PicGlobe.TabStop = False
        Me.PicGlobe.Visible = False
        '
        'ToolBar2
        '
        Me.ToolBar2.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar2.AutoSize = False
        Me.ToolBar2.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton2, Me.ToolBarButton4, Me.ToolBarButton3, Me.tbGo, Me.ToolBarButton5})
        Me.ToolBar2.DropDownArrows = True
        Me.ToolBar2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolBar2.ImageList = Me.ImageList1
        Me.ToolBar2.Location = New System.Drawing.Point(0, 28)
        Me.ToolBar2.Name = "ToolBar2"
        Me.ToolBar2.ShowToolTips = True
        Me.ToolBar2.Size = New System.Drawing.Size(688, 28)
        Me.ToolBar2.TabIndex = 18
        Me.ToolBar2.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Enabled = False
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.Text = "..........................................................................................................................................."
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tbGo
        '
        Me.tbGo.ImageIndex = 4
        Me.tbGo.Tag = "Go"
        Me.tbGo.Text = " Go"
        '
        'ToolBarButton5
        '
        Me.ToolBarButton5.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'cmbURL
        '
        Me.cmbURL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbURL.Items.AddRange(New Object() {"http://www.msdn.com", "http://www.planetsourcecode.com"})
        Me.cmbURL.Location = New System.Drawing.Point(56, 32)
        Me.cmbURL.Name = "cmbURL"
        Me.cmbURL.Size = New System.Drawing.Size(472, 21)
        Me.cmbURL.TabIndex = 22
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(0, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 23)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = " Address"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PanelLeft
        '
        Me.PanelLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelLeft.Controls.Add(Me.TabControl1)
        Me.PanelLeft.Controls.Add(Me.ToolBar3)
        Me.PanelLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelLeft.Location = New System.Drawing.Point(0, 56)
        Me.PanelLeft.Name = "PanelLeft"
        Me.PanelLeft.Size = New System.Drawing.Size(160, 278)
        Me.PanelLeft.TabIndex = 24
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(0, 28)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(158, 248)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.tvFavorites)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(150, 222)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Favorites"
        '
        'tvFavorites
        '
        Me.tvFavorites.Cursor = System.Windows.Forms.Cursors.Hand
        Me.tvFavorites.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvFavorites.HotTracking = True
        Me.tvFavorites.ImageIndex = 10
        Me.tvFavorites.ImageList = Me.ImageList1
        Me.tvFavorites.Location = New System.Drawing.Point(0, 0)
        Me.tvFavorites.Name = "tvFavorites"
        Me.tvFavorites.Nodes.AddRange(New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Favorites", 10, 10)})
        Me.tvFavorites.SelectedImageIndex = 10
        Me.tvFavorites.Size = New System.Drawing.Size(150, 222)
        Me.tvFavorites.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.tvCookies)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(150, 222)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Cookies"
        '
        'tvCookies
        '
        Me.tvCookies.ContextMenu = Me.cmCookies
        Me.tvCookies.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvCookies.ImageIndex = 20
        Me.tvCookies.ImageList = Me.ImageList1
        Me.tvCookies.Location = New System.Drawing.Point(0, 0)
        Me.tvCookies.Name = "tvCookies"
        Me.tvCookies.SelectedImageIndex = 20
        Me.tvCookies.Size = New System.Drawing.Size(150, 222)
        Me.tvCookies.TabIndex = 0
        '
        'cmCookies
        '
        Me.cmCookies.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem61, Me.MenuItem65, Me.MenuItem63, Me.MenuItem66, Me.MenuItem64, Me.MenuItem67})
        '
        'MenuItem61
        '
        Me.MenuItem61.Index = 0
        Me.MenuItem61.Text = "View Cookie"
        '
        'MenuItem65
        '
        Me.MenuItem65.Index = 1
        Me.MenuItem65.Text = "-"
        '
        'MenuItem63
        '
        Me.MenuItem63.Index = 2
        Me.MenuItem63.Text = "Delete Cookie"
        '
        'MenuItem66
        '
        Me.MenuItem66.Index = 3
        Me.MenuItem66.Text = "-"
        '
        'MenuItem64
        '
        Me.MenuItem64.Index = 4
        Me.MenuItem64.Text = "Delete All Cookies"
        '
        'MenuItem67
        '
        Me.MenuItem67.Index = 5
        Me.MenuItem67.Text = "-"
        '
        'ToolBar3
        '
        Me.ToolBar3.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar3.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton8, Me.ToolBarButton9, Me.ToolBarButton10, Me.ToolBarButton11})
        Me.ToolBar3.DropDownArrows = True
        Me.ToolBar3.ImageList = Me.ImageList1
        Me.ToolBar3.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar3.Name = "ToolBar3"
        Me.ToolBar3.ShowToolTips = True
        Me.ToolBar3.Size = New System.Drawing.Size(158, 28)
        Me.ToolBar3.TabIndex = 0
        Me.ToolBar3.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'ToolBarButton8
        '
        Me.ToolBarButton8.ImageIndex = 15
        Me.ToolBarButton8.Tag = "Add"
        Me.ToolBarButton8.Text = "Add"
        Me.ToolBarButton8.ToolTipText = "Add a favorite"
        '
        'ToolBarButton9
        '
        Me.ToolBarButton9.ImageIndex = 17
        Me.ToolBarButton9.Tag = "Manage"
        Me.ToolBarButton9.Text = "Organize"
        Me.ToolBarButton9.ToolTipText = "Organize Favorites"
        '
        'ToolBarButton10
        '
        Me.ToolBarButton10.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton11
        '
        Me.ToolBarButton11.ImageIndex = 5
        Me.ToolBarButton11.Tag = "Close"
        Me.ToolBarButton11.ToolTipText = "Close Sidebar"
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.WB)
        Me.MainPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainPanel.Location = New System.Drawing.Point(160, 56)
        Me.MainPanel.Name = "MainPanel"
        Me.MainPanel.Size = New System.Drawing.Size(528, 278)
        Me.MainPanel.TabIndex = 25
        '
        'WB
        '
        Me.WB.AllowDrop = True
        Me.WB.ContainingControl = Me
        Me.WB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WB.Enabled = True
        Me.WB.Location = New System.Drawing.Point(0, 0)
        Me.WB.OcxState = CType(resources.GetObject("WB.OcxState"), System.Windows.Forms.AxHost.State)
        Me.WB.Size = New System.Drawing.Size(528, 278)
        Me.WB.TabIndex = 22
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(160, 56)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 278)
        Me.Splitter1.TabIndex = 26
        Me.Splitter1.TabStop = False
        '
        'pbScreenshot
        '
        Me.pbScreenshot.BackColor = System.Drawing.Color.Transparent
        Me.pbScreenshot.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbScreenshot.Image = CType(resources.GetObject("pbScreenshot.Image"), System.Drawing.Image)
        Me.pbScreenshot.Location = New System.Drawing.Point(512, 6)
        Me.pbScreenshot.Name = "pbScreenshot"
        Me.pbScreenshot.Size = New System.Drawing.Size(24, 16)
        Me.pbScreenshot.TabIndex = 27
        Me.pbScreenshot.TabStop = False
        '
        'WebBrowser
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(688, 358)
        Me.Controls.Add(Me.pbScreenshot)
        Me.Controls.Add(Me.pBar)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.MainPanel)
        Me.Controls.Add(Me.PanelLeft)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbURL)
        Me.Controls.Add(Me.ToolBar2)
        Me.Controls.Add(Me.PicGlobe)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.ToolBar1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.Name = "WebBrowser"
        Me.Text = "Browser Example"
        CType(Me.sbStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbPBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbSecure, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelLeft.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.MainPanel.ResumeLayout(False)
        CType(Me.WB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
