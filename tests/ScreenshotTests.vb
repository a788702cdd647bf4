Imports System.Threading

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
                   Raise(browser.pbScreenshot, "OnClick", EventArgs.Empty)
                   WaitFor(Function() Directory.GetFiles(folder).Length >= 2)
                   ' Closed between captures: one cut short by the close reports the abort in a message box.
                   Thread.Sleep(300)
                   browser.Close()
                   Dim captures As String() = Directory.GetFiles(folder)
                   Thread.Sleep(1500)
                   Assert.Equal(captures, Directory.GetFiles(folder))
                   Assert.All(captures, Sub(capture) Assert.EndsWith(".png", capture))
                   Settings().SaveSetting("Record", False)
               End Sub)
    End Sub

End Class
