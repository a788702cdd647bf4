''' <summary>
''' Checks the main window as it first appears and the About box it opens. The status-bar panels are
''' read only after WaitFor sees the clock panel filled, because that text may still be empty when
''' Show returns.
''' </summary>
Public Class MainWindowTests

    <Fact>
    Public Sub MainWindowStartsWithClockAndAboutFadesOutOnOk()
        Ui.Run(Sub()
                   Dim browser As WebBrowser = StartBrowser()
                   Assert.Equal("about:blank - Sylenix Browser Example", browser.Text)
                   WaitFor(Function() browser.StatusBar1.Panels(2).Text <> "")
                   ' Allows under two minutes of difference, so a clock tick between filling the
                   ' panel and reading Now cannot fail the test.
                   Assert.True(Math.Abs((Date.Parse(browser.StatusBar1.Panels(2).Text) - Now).TotalMinutes) < 2)
                   Assert.Equal(Date.Now.ToShortDateString, browser.StatusBar1.Panels(3).Text)

                   browser.MenuItem6.PerformClick()
                   Dim about As frmAbout = Application.OpenForms.OfType(Of frmAbout)().Single()
                   WaitFor(Function() about.Label3.ForeColor <> Color.Black)
                   about.Button1.PerformClick()
                   WaitFor(Function() about.IsDisposed)
                   Assert.True(about.Opacity < 0.01)
               End Sub)
    End Sub

End Class
