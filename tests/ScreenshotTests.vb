Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Threading
Imports System.Threading.Tasks

Public Class ScreenshotTests

    <Fact>
    Public Sub RecordCapturesEveryRecordRateSecondsUntilTheWindowCloses()
        Ui.Run(Sub()
                   Dim browser As WebBrowser = StartBrowser()
                   Dim folder As String = NewFolder()
                   Settings().SaveSetting("SavePath", folder)
                   Settings().SaveSetting("Format", "Png")
                   Settings().SaveSetting("Thumbnail", False)
                   Settings().SaveSetting("Record", True)
                   Settings().SaveSetting("RecordRate", 1)
                   ' With Record on and a rate of 1, this one click starts repeated captures;
                   ' waiting for two files shows they repeat rather than being a single shot.
                   Raise(browser.pbScreenshot, "OnClick", EventArgs.Empty)
                   WaitFor(Function() Directory.GetFiles(folder).Length >= 2)
                   ' Closed between captures: one cut short by the close reports the abort in a message box.
                   Thread.Sleep(300)
                   browser.Close()
                   Dim captures As String() = Directory.GetFiles(folder)
                   ' The pause is longer than the one-second rate, so any capture still scheduled
                   ' after Close would add a file and break the equality below.
                   Thread.Sleep(1500)
                   Assert.Equal(captures, Directory.GetFiles(folder))
                   Assert.All(captures, Sub(capture) Assert.EndsWith(".png", capture))
                   ' Recording is switched off again because the setting stays stored for the
                   ' tests that run after this one.
                   Settings().SaveSetting("Record", False)
               End Sub)
    End Sub

    <Fact>
    Public Sub ClipboardCaptureCanBePastedInAnotherProgramAfterTheBrowserDisposesItsBitmap()
        Ui.Run(Sub()
                   Dim browser As WebBrowser = StartBrowser()
                   Settings().SaveSetting("Format", "Clipboard")
                   Raise(browser.pbScreenshot, "OnClick", EventArgs.Empty)
                   ' Back in the message loop, as after a user's click. Mono's own Clipboard.GetImage
                   ' reads no picture back: another program's paste gets it as a serialized Image.
                   Application.DoEvents()
                   ' A separate process reads the clipboard's BITMAP content, so the picture has
                   ' to stay available after the browser releases its own bitmap.
                   Dim paste As Process = Process.Start(New ProcessStartInfo("xclip", "-selection clipboard -t BITMAP -o") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                   Try
                       Dim pasted As New MemoryStream
                       Dim reading As Task = paste.StandardOutput.BaseStream.CopyToAsync(pasted)
                       ' WaitFor pumps messages between its checks instead of blocking, so the
                       ' browser's message loop keeps running while the other process reads.
                       WaitFor(Function() reading.IsCompleted)
                       pasted.Position = 0
                       Using image As Image = New BinaryFormatter().Deserialize(pasted)
                           ' The capture is the window less 26 pixels wide and 130 high, so an 800
                           ' by 600 window gives 774 by 470.
                           Assert.Equal(New Size(browser.Width - 26, browser.Height - 130), image.Size)
                       End Using
                   Finally
                       ' Ends a paste that is still running so it does not outlive the test.
                       If Not paste.HasExited Then paste.Kill()
                   End Try
               End Sub)
    End Sub

End Class
