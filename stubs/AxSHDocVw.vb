' Stand-in for AxSHDocVw.AxWebBrowser, the Windows Forms wrapper of Internet Explorer's ActiveX
' browser control, which is a renderer and part of Windows. It renders no HTML: its view shows a
' page's text and, below it, the page's links. Pages load from disk, through .NET's WebClient, or
' empty for about:blank. Internet Explorer's home and search pages are read from the environment
' variables EXAMPLE_BROWSER_HOME and EXAMPLE_BROWSER_SEARCH (about:blank when unset).
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.IO
Imports System.Net
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports SHDocVw

Namespace Global.AxSHDocVw

    Public Class DWebBrowserEvents2_BeforeNavigate2Event
        Public uRL As Object
    End Class

    Public Class DWebBrowserEvents2_DocumentCompleteEvent
    End Class

    ''' <summary>
    ''' This event object has only cancel, whereas the browser control's NewWindow2 argument also
    ''' carries ppDisp, through which a handler hands over the browser for the new window.
    ''' </summary>
    Public Class DWebBrowserEvents2_NewWindow2Event
        Public cancel As Boolean
    End Class

    Public Class DWebBrowserEvents2_ProgressChangeEvent
        Public progress As Integer
        Public progressMax As Integer
    End Class

    Public Class DWebBrowserEvents2_SetSecureLockIconEvent
        Public secureLockIcon As Integer
    End Class

    Public Class DWebBrowserEvents2_StatusTextChangeEvent
        Public text As String
    End Class

    Public Class AxWebBrowser
        Inherits Control
        Implements ISupportInitialize

        Public Event BeforeNavigate2(ByVal sender As Object, ByVal e As DWebBrowserEvents2_BeforeNavigate2Event)
        Public Event DocumentComplete(ByVal sender As Object, ByVal e As DWebBrowserEvents2_DocumentCompleteEvent)
        Public Event NewWindow2(ByVal sender As Object, ByVal e As DWebBrowserEvents2_NewWindow2Event)
        Public Event ProgressChange(ByVal sender As Object, ByVal e As DWebBrowserEvents2_ProgressChangeEvent)
        Public Event SetSecureLockIcon(ByVal sender As Object, ByVal e As DWebBrowserEvents2_SetSecureLockIconEvent)
        Public Event StatusTextChange(ByVal sender As Object, ByVal e As DWebBrowserEvents2_StatusTextChangeEvent)

        ''' <summary>
        ''' A plain stored value in this stub, so setting it restores nothing; in AxHost, setting
        ''' OcxState loads the ActiveX control's saved state.
        ''' </summary>
        Public Property OcxState As AxHost.State
        Public Property ContainingControl As ContainerControl
        Public Property FullScreen As Boolean
        ''' <summary>
        ''' Writable here and set by Display, whereas the browser control's LocationURL and
        ''' LocationName are read-only properties.
        ''' </summary>
        Public Property LocationURL As String
        Public Property LocationName As String
        ''' <summary>
        ''' Nothing until a page has loaded.
        ''' </summary>
        Public Property Document As Object

        Private ReadOnly view As New TextBox With {.Multiline = True, .ReadOnly = True, .HideSelection = False, .ScrollBars = ScrollBars.Both, .Dock = DockStyle.Fill}
        Private WithEvents links As New ListBox With {.Dock = DockStyle.Bottom}
        Private WithEvents loader As New Timer With {.Interval = 1}
        Private WithEvents printout As New PrintDocument
        Private client As WebClient
        Private pending As String
        Private source As String = ""
        Private printRest As String
        Private ReadOnly visited As New List(Of String)
        Private current As Integer = -1

        Public Sub New()
            Controls.Add(view)
            Controls.Add(links)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>
        ''' BeforeNavigate2 is raised at once; the page loads from the message loop after this returns.
        ''' With navOpenInNewWindow only NewWindow2 is raised.
        ''' </summary>
        Public Sub Navigate(ByVal url As String, Optional ByVal flags As Object = Nothing)
            ' This is an equality test, not a bit test, so flags that combine navOpenInNewWindow
            ' with other BrowserNavConstants load in this control; the browser control reads the
            ' flags as bits and would still open a new window.
            If flags = BrowserNavConstants.navOpenInNewWindow Then
                RaiseEvent NewWindow2(Me, New DWebBrowserEvents2_NewWindow2Event)
                Return
            End If
            If File.Exists(url) Then
                url = New Uri(Path.GetFullPath(url)).AbsoluteUri
            ElseIf Not url.Contains(":") Then
                url = "http://" & url
            End If
            visited.RemoveRange(current + 1, visited.Count - current - 1)
            visited.Add(url)
            current = visited.Count - 1
            Load(url)
        End Sub

        Public Sub GoBack()
            ' With no history this throws InvalidOperationException, whereas the browser control
            ' fails GoBack and GoForward through a COMException.
            If current <= 0 Then Throw New InvalidOperationException("There is no page to go back to.")
            current -= 1
            Load(visited(current))
        End Sub

        Public Sub GoForward()
            If current >= visited.Count - 1 Then Throw New InvalidOperationException("There is no page to go forward to.")
            current += 1
            Load(visited(current))
        End Sub

        Public Sub GoHome()
            Navigate(Setting("EXAMPLE_BROWSER_HOME"))
        End Sub

        Public Sub GoSearch()
            Navigate(Setting("EXAMPLE_BROWSER_SEARCH"))
        End Sub

        Public Shadows Sub Refresh()
            If current >= 0 Then Load(visited(current))
        End Sub

        Public Sub [Stop]()
            loader.Stop()
            If client IsNot Nothing Then client.CancelAsync()
        End Sub

        ''' <summary>
        ''' The cmdexecopt argument is ignored, so OLECMDEXECOPT_DONTPROMPTUSER still shows the
        ''' save, print and page setup dialogs. Commands outside these cases do nothing here instead
        ''' of failing as unsupported, as they do in the browser control.
        ''' </summary>
        Public Sub ExecWB(ByVal cmdID As OLECMDID, ByVal cmdexecopt As OLECMDEXECOPT, Optional ByRef pvaIn As Object = Nothing, Optional ByRef pvaOut As Object = Nothing)
            Select Case cmdID
                Case OLECMDID.OLECMDID_COPY
                    view.Copy()
                Case OLECMDID.OLECMDID_SELECTALL
                    view.SelectAll()
                Case OLECMDID.OLECMDID_SAVEAS
                    Using dialog As New SaveFileDialog With {.Filter = "Web Page (*.htm;*.html)|*.htm;*.html|All Files (*.*)|*.*"}
                        If dialog.ShowDialog() = DialogResult.OK Then File.WriteAllText(dialog.FileName, source)
                    End Using
                Case OLECMDID.OLECMDID_PRINT
                    Using dialog As New PrintDialog With {.Document = printout}
                        If dialog.ShowDialog() = DialogResult.OK Then printout.Print()
                    End Using
                Case OLECMDID.OLECMDID_PRINTPREVIEW
                    Using dialog As New PrintPreviewDialog With {.Document = printout}
                        dialog.ShowDialog()
                    End Using
                Case OLECMDID.OLECMDID_PAGESETUP
                    Using dialog As New PageSetupDialog With {.Document = printout}
                        dialog.ShowDialog()
                    End Using
                Case OLECMDID.OLECMDID_PROPERTIES
                    MessageBox.Show("Title: " & LocationName & vbCrLf & "Address: " & LocationURL & vbCrLf & "Size: " & source.Length & " characters", "Properties")
            End Select
        End Sub

        Private Shared Function Setting(ByVal name As String) As String
            Return If(Environment.GetEnvironmentVariable(name), "about:blank")
        End Function

        Private Sub Load(ByVal url As String)
            [Stop]()
            RaiseEvent BeforeNavigate2(Me, New DWebBrowserEvents2_BeforeNavigate2Event With {.uRL = url})
            pending = url
            loader.Start()
        End Sub

        Private Sub loader_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles loader.Tick
            loader.Stop()
            Dim address As String = pending
            RaiseEvent StatusTextChange(Me, New DWebBrowserEvents2_StatusTextChangeEvent With {.text = "Opening page " & address & "..."})
            RaiseEvent ProgressChange(Me, New DWebBrowserEvents2_ProgressChangeEvent With {.progress = 0, .progressMax = 100})
            Dim secure As Boolean = address.StartsWith("https:", StringComparison.OrdinalIgnoreCase)
            ' Any https address gets the 128-bit icon and every other address the unsecure one,
            ' decided before anything loads; the browser control reports the level of the
            ' connection it actually made.
            RaiseEvent SetSecureLockIcon(Me, New DWebBrowserEvents2_SetSecureLockIconEvent With {.secureLockIcon = If(secure, SecureLockIconConstants.secureLockIconSecure128Bit, SecureLockIconConstants.secureLockIconUnsecure)})
            Dim html As String = ""
            Try
                Dim uri As New Uri(address)
                If uri.IsFile Then
                    html = File.ReadAllText(uri.LocalPath)
                ElseIf uri.Scheme = uri.UriSchemeHttp OrElse uri.Scheme = uri.UriSchemeHttps Then
                    client = New WebClient
                    AddHandler client.DownloadProgressChanged, Sub(s, p) RaiseEvent ProgressChange(Me, New DWebBrowserEvents2_ProgressChangeEvent With {.progress = p.ProgressPercentage, .progressMax = 100})
                    AddHandler client.DownloadStringCompleted, Sub(s, d)
                                                                   If Not d.Cancelled Then Display(address, If(d.Error Is Nothing, d.Result, d.Error.Message))
                                                               End Sub
                    client.DownloadStringAsync(uri)
                    Return
                End If
            Catch ex As Exception
                html = ex.Message
            End Try
            Display(address, html)
        End Sub

        ''' <summary>
        ''' Shows a page, or the error that stood in its way, and raises DocumentComplete.
        ''' </summary>
        Private Sub Display(ByVal address As String, ByVal html As String)
            source = html
            Dim title As Match = Regex.Match(html, "<title[^>]*>(.*?)</title>", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            LocationURL = address
            LocationName = If(title.Success, PlainText(title.Groups(1).Value), address)
            view.Text = PlainText(Regex.Replace(html, "<(script|style|title)[^>]*>.*?</\1>", "", RegexOptions.IgnoreCase Or RegexOptions.Singleline))
            links.Items.Clear()
            For Each anchor As Match In Regex.Matches(html, "<a\s([^>]*)>(.*?)</a>", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
                Dim href As Match = Regex.Match(anchor.Groups(1).Value, "href\s*=\s*[""']?([^""'\s>]+)", RegexOptions.IgnoreCase)
                Dim target As Uri = Nothing
                If href.Success AndAlso Uri.TryCreate(New Uri(address), WebUtility.HtmlDecode(href.Groups(1).Value), target) Then
                    links.Items.Add(New Link With {.Address = target.AbsoluteUri, .Text = PlainText(anchor.Groups(2).Value),
                                                   .NewWindow = Regex.IsMatch(anchor.Groups(1).Value, "target\s*=\s*[""']?_blank", RegexOptions.IgnoreCase)})
                End If
            Next
            ' Document here only answers PageDocument's IOleCommandTarget calls, not the HTML
            ' document object the browser control returns, so it has no DOM members.
            Document = New PageDocument(Me)
            RaiseEvent ProgressChange(Me, New DWebBrowserEvents2_ProgressChangeEvent With {.progress = 100, .progressMax = 100})
            ' As the control does, a finished download reports progress -1.
            RaiseEvent ProgressChange(Me, New DWebBrowserEvents2_ProgressChangeEvent With {.progress = -1, .progressMax = 100})
            RaiseEvent StatusTextChange(Me, New DWebBrowserEvents2_StatusTextChangeEvent With {.text = "Done"})
            RaiseEvent DocumentComplete(Me, New DWebBrowserEvents2_DocumentCompleteEvent)
        End Sub

        Private Shared Function PlainText(ByVal html As String) As String
            html = Regex.Replace(html, "\s+", " ")
            html = Regex.Replace(html, "<(br|p|div|h\d|li|tr)\b[^>]*>", vbCrLf, RegexOptions.IgnoreCase)
            Return WebUtility.HtmlDecode(Regex.Replace(html, "<[^>]*>", "")).Trim()
        End Function

        ''' <summary>
        ''' Selecting a link shows its address in the status text, as hovering over it does.
        ''' </summary>
        Private Sub links_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles links.SelectedIndexChanged
            If links.SelectedItem IsNot Nothing Then
                RaiseEvent StatusTextChange(Me, New DWebBrowserEvents2_StatusTextChangeEvent With {.text = links.SelectedItem.Address})
            End If
        End Sub

        ''' <summary>
        ''' A link with target="_blank" asks for a new window first, and is followed here only if
        ''' nothing cancels that.
        ''' </summary>
        Private Sub links_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles links.DoubleClick
            Dim link As Link = links.SelectedItem
            If link Is Nothing Then Return
            If link.NewWindow Then
                Dim request As New DWebBrowserEvents2_NewWindow2Event
                RaiseEvent NewWindow2(Me, request)
                If request.cancel Then Return
            End If
            Navigate(link.Address)
        End Sub

        Private Sub printout_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles printout.BeginPrint
            printRest = view.Text
        End Sub

        Private Sub printout_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles printout.PrintPage
            Dim chars, lines As Integer
            e.Graphics.MeasureString(printRest, Font, e.MarginBounds.Size, StringFormat.GenericTypographic, chars, lines)
            e.Graphics.DrawString(printRest, Font, Brushes.Black, e.MarginBounds, StringFormat.GenericTypographic)
            printRest = printRest.Substring(chars)
            e.HasMorePages = chars > 0 AndAlso printRest.Length > 0
        End Sub

        Private Sub FindNext(ByVal what As String)
            Dim start As Integer = view.Text.IndexOf(what, view.SelectionStart + view.SelectionLength, StringComparison.CurrentCultureIgnoreCase)
            If start < 0 Then start = view.Text.IndexOf(what, StringComparison.CurrentCultureIgnoreCase)
            If start < 0 OrElse what = "" Then
                MessageBox.Show("Cannot find """ & what & """.", "Find")
            Else
                view.Select(start, what.Length)
                view.ScrollToCaret()
            End If
        End Sub

        Private Class Link
            Public Address As String
            Public Text As String
            Public NewWindow As Boolean

            Public Overrides Function ToString() As String
                Return Text & "  (" & Address & ")"
            End Function
        End Class

        ''' <summary>
        ''' The loaded page as the command target of the group CGID_IWebBrowser.
        ''' </summary>
        Private Class PageDocument
            Implements Global.Sylenix.Programs.ExampleBrowser.WebBrowser.IOleCommandTarget

            Private Shared ReadOnly CGID_IWebBrowser As New Guid("ED016940-BD5B-11CF-BA4E-00C04FD70816")
            Private Const OLECMDERR_E_NOTSUPPORTED As Integer = &H80040100
            Private Const OLECMDERR_E_UNKNOWNGROUP As Integer = &H80040104
            Private ReadOnly browser As AxWebBrowser

            Public Sub New(ByVal browser As AxWebBrowser)
                Me.browser = browser
            End Sub

            ''' <summary>
            ''' This always fails in the stub, whereas the browser control's document answers
            ''' QueryStatus for the commands it supports.
            ''' </summary>
            Public Sub QueryStatus(ByRef pguidCmdGroup As Guid, ByVal cCmds As UInteger, ByVal prgCmds As Global.Sylenix.Programs.ExampleBrowser.WebBrowser.OLECMD, ByRef pCmdText As Global.Sylenix.Programs.ExampleBrowser.WebBrowser.OLECMDTEXT) Implements Global.Sylenix.Programs.ExampleBrowser.WebBrowser.IOleCommandTarget.QueryStatus
                Throw New COMException("Not implemented.", OLECMDERR_E_NOTSUPPORTED)
            End Sub

            ''' <summary>
            ''' 1 Find, 2 View Source, 3 Options.
            ''' </summary>
            Public Sub Exec(ByRef pguidCmdGroup As Guid, ByVal nCmdId As UInteger, ByVal nCmdExecOpt As UInteger, ByRef pvaIn As Object, ByRef pvaOut As Object) Implements Global.Sylenix.Programs.ExampleBrowser.WebBrowser.IOleCommandTarget.Exec
                If pguidCmdGroup <> CGID_IWebBrowser Then Throw New COMException("Unknown command group.", OLECMDERR_E_UNKNOWNGROUP)
                Select Case nCmdId
                    Case 1
                        Dim find As New Form With {.Text = "Find", .ClientSize = New Size(300, 32), .FormBorderStyle = FormBorderStyle.FixedToolWindow}
                        Dim what As New TextBox With {.Location = New Point(4, 6), .Width = 200}
                        Dim findNext As New Button With {.Text = "Find Next", .Location = New Point(210, 4)}
                        AddHandler findNext.Click, Sub() browser.FindNext(what.Text)
                        find.Controls.AddRange({what, findNext})
                        find.AcceptButton = findNext
                        find.Show(browser.FindForm())
                    Case 2
                        Dim window As New Form With {.Text = "Source of " & browser.LocationURL, .Size = New Size(600, 400)}
                        window.Controls.Add(New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .Dock = DockStyle.Fill, .Text = browser.source})
                        window.Show(browser.FindForm())
                    Case 3
                        MessageBox.Show("Home page: " & Setting("EXAMPLE_BROWSER_HOME") & vbCrLf & "Search page: " & Setting("EXAMPLE_BROWSER_SEARCH"), "Internet Options")
                    Case Else
                        Throw New COMException("Command not supported.", OLECMDERR_E_NOTSUPPORTED)
                End Select
            End Sub
        End Class

    End Class

End Namespace
