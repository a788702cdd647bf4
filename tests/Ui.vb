Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs a test on a UI thread of its own. A timer there answers what a user would: it closes
''' message boxes, keeping their text in Messages, and hands other windows, by title, to the test.
''' </summary>
Public Module Ui

    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly answers As New Dictionary(Of String, Action(Of Form))
    Private failure As Exception

    ''' <summary>
    ''' Mono's Windows Forms posts to the thread that first made a window, so all tests share one.
    ''' </summary>
    Private ReadOnly work As New Concurrent.BlockingCollection(Of Action)
    Private uiThread As Thread

    Public Sub Run(ByVal body As Action)
        Messages.Clear()
        answers.Clear()
        failure = Nothing
        If uiThread Is Nothing Then
            uiThread = New Thread(Sub()
                                      For Each item As Action In work.GetConsumingEnumerable()
                                          item()
                                      Next
                                  End Sub) With {.IsBackground = True}
            uiThread.SetApartmentState(ApartmentState.STA)
            uiThread.Start()
        End If
        Dim finished As New ManualResetEventSlim
        work.Add(Sub()
                     Dim watcher As New Windows.Forms.Timer With {.Interval = 50}
                     AddHandler watcher.Tick, AddressOf Answer
                     watcher.Start()
                     Try
                         body()
                     Catch ex As Exception
                         If failure Is Nothing Then failure = ex
                     End Try
                     For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
                         open.Close()
                     Next
                     watcher.Dispose()
                     finished.Set()
                 End Sub)
        If Not finished.Wait(TimeSpan.FromMinutes(1)) Then Throw New TimeoutException("The test's windows did not finish.")
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>
    ''' The next window with this title is handed to act, from its own message loop; what act
    ''' throws fails the test.
    ''' </summary>
    Public Sub WhenShown(ByVal title As String, ByVal act As Action(Of Form))
        answers(title) = act
    End Sub

    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If open.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(open.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(open)))
                open.Close()
            ElseIf answers.ContainsKey(open.Text) Then
                Dim act As Action(Of Form) = answers(open.Text)
                answers.Remove(open.Text)
                open.BeginInvoke(New Action(Sub()
                                                Try
                                                    act(open)
                                                Catch ex As Exception
                                                    If failure Is Nothing Then failure = ex
                                                    open.Close()
                                                End Try
                                            End Sub))
            End If
        Next
    End Sub

    Public Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim deadline As Date = Now.AddSeconds(20)
        Do Until condition()
            If Now > deadline Then Throw New TimeoutException("The window never reached the state the test waits for.")
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>
    ''' Raises a control's event the way a mouse or key does, through its protected On method.
    ''' </summary>
    Public Sub Raise(ByVal target As Control, ByVal method As String, ByVal args As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, {args.GetType()}, Nothing).Invoke(target, {args})
    End Sub

    Public Sub Click(ByVal bar As ToolBar, ByVal button As ToolBarButton)
        Raise(bar, "OnButtonClick", New ToolBarButtonClickEventArgs(button))
    End Sub

    Public Sub ClickButton(ByVal window As Control, ByVal text As String)
        For Each child As Control In window.Controls
            If TypeOf child Is Button AndAlso child.Text = text Then
                DirectCast(child, Button).PerformClick()
                Return
            End If
            ClickButton(child, text)
        Next
    End Sub

    ''' <summary>
    ''' Shows the main window as the program starts it and waits for its home page.
    ''' </summary>
    Public Function StartBrowser() As WebBrowser
        Dim browser As New WebBrowser
        browser.Show()
        WaitFor(Function() browser.Text.EndsWith(" - Sylenix Browser Example"))
        Return browser
    End Function

    ''' <summary>
    ''' Runs act and waits until the browser has completed the page it loads.
    ''' </summary>
    Public Sub Loads(ByVal browser As WebBrowser, ByVal act As Action)
        Dim done As Boolean
        Dim handler As AxSHDocVw.AxWebBrowser.DocumentCompleteEventHandler = Sub(s, e) done = True
        AddHandler browser.WB.DocumentComplete, handler
        act()
        WaitFor(Function() done)
        RemoveHandler browser.WB.DocumentComplete, handler
    End Sub

    Public Sub Visit(ByVal browser As WebBrowser, ByVal address As String)
        Loads(browser, Sub()
                           browser.cmbURL.Text = address
                           Raise(browser.cmbURL, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                       End Sub)
    End Sub

    Public Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>
    ''' Writes a page with this title and body to a new file and returns its address.
    ''' </summary>
    Public Function Page(ByVal title As String, ByVal body As String) As String
        Dim file As String = Path.Combine(NewFolder(), title & ".html")
        IO.File.WriteAllText(file, "<html><head><title>" & title & "</title></head><body>" & body & "</body></html>")
        Return New Uri(file).AbsoluteUri
    End Function

    Public Function Settings() As AppSettings
        Return New AppSettings(AppSettings.Config.PrivateFile)
    End Function

End Module
