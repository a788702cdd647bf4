''' <summary>
''' Tests the screenshot settings from three sides: the defaults written on a fresh start, the
''' options dialog that edits them, and the captures that follow them. Each dialog's answer is
''' registered with WhenShown before the menu click that opens the dialog, because the answer only
''' runs on a window that appears after registration. Values are read back through a new AppSettings
''' each time, so the checks see what was stored and not what a form still holds.
''' </summary>
Public Class SettingsTests

    ''' <summary>
    ''' The default folder is joined with a backslash rather than Path.Combine, so it matches the
    ''' stored text exactly.
    ''' </summary>
    Private Shared ReadOnly Cropper As String = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory) & "\Cropper"

    Private Shared Sub ResetSettings()
        ' Deleting the stored settings makes the next browser start behave as a first run.
        File.Delete(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Sylenix", "SylenixProgramsExampleBrowser.settings"))
    End Sub

    <Fact>
    Public Sub OptionsDialogShowsSavesAndCancelsWhatTheScreenshotUses()
        Ui.Run(Sub()
                   ResetSettings()
                   Dim browser As WebBrowser = StartBrowser()
                   Dim folder As String = NewFolder()
                   WhenShown("Screenshot Options by Sam Taylor",
                             Sub(window)
                                 Dim options As ScreenshotOptions = window
                                 Assert.Equal(Cropper, options.txtSavePath.Text)
                                 Assert.True(options.rbBmp.Checked)
                                 Assert.Equal(50D, options.JpegQuality.Value)
                                 Assert.Equal(3D, options.RecordRate.Value)
                                 Assert.Equal("100", options.txtThumbSize.Text)
                                 ' SelectedPath is set first and the nested answer presses OK, so
                                 ' cmdSelectPath copies this folder into the text box.
                                 options.fbdPath.SelectedPath = folder
                                 WhenShown("Browse For Folder", Sub(browse) ClickButton(browse, "OK"))
                                 options.cmdSelectPath.PerformClick()
                                 Assert.Equal(folder, options.txtSavePath.Text)
                                 options.rbJpeg.Checked = True
                                 options.JpegQuality.Value = 80
                                 options.cbThumb.Checked = True
                                 options.txtThumbSize.Text = "40"
                                 options.cmdSave.PerformClick()
                             End Sub)
                   browser.miScreenshot.PerformClick()

                   WhenShown("Screenshot Options by Sam Taylor",
                             Sub(window)
                                 Dim options As ScreenshotOptions = window
                                 Assert.Equal(folder, options.txtSavePath.Text)
                                 Assert.True(options.rbJpeg.Checked)
                                 Assert.Equal(80D, options.JpegQuality.Value)
                                 Assert.True(options.cbThumb.Checked)
                                 options.rbPng.Checked = True
                                 options.cmdCancel.PerformClick()
                             End Sub)
                   browser.miScreenshot.PerformClick()
                   ' Png was chosen and then cancelled, so the Jpeg saved earlier must still be
                   ' stored.
                   Assert.Equal("Jpeg", Settings().GetSetting("Format"))

                   Raise(browser.pbScreenshot, "OnClick", EventArgs.Empty)
                   ' The bytes are read into memory so the images do not hold the files open.
                   Using capture As Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(Path.Combine(folder, "Capture 1.jpg")))),
                         thumb As Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(Path.Combine(folder, "Capture 1 thumb.jpg"))))
                       Assert.Equal(Drawing.Imaging.ImageFormat.Jpeg, capture.RawFormat)
                       Assert.Equal(browser.Width - 26, capture.Width)
                       ' A size of 40 caps the longer side, so a wide capture gives a thumbnail 40
                       ' pixels wide.
                       Assert.Equal(40, Math.Max(thumb.Width, thumb.Height))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub FirstStartWritesDefaultsAndALaterStartKeepsTheUsersChoices()
        Ui.Run(Sub()
                   ResetSettings()
                   StartBrowser().Close()
                   Assert.Equal(Cropper, Settings().GetSetting("SavePath"))
                   ' The defaults in key order are bitmap, quality 50, no thumbnail, thumbnail
                   ' size 100, no recording and rate 3.
                   Assert.Equal({"Bmp", "50", "False", "100", "False", "3"},
                                {"Format", "JpegQuality", "Thumbnail", "ThumbMaxSize", "Record", "RecordRate"}.Select(Function(key) Settings().GetSetting(key)))
                   Settings().SaveSetting("Format", "Png")
                   ' A second start must keep the Png saved between the two starts.
                   StartBrowser()
                   Assert.Equal("Png", Settings().GetSetting("Format"))
               End Sub)
    End Sub

    <Fact>
    Public Sub SavingAMissingFolderStoresDesktopCropper()
        Ui.Run(Sub()
                   Settings().SaveSetting("SavePath", NewFolder())
                   WhenShown("Screenshot Options by Sam Taylor",
                             Sub(window)
                                 Dim options As ScreenshotOptions = window
                                 ' This path sits inside a new folder and was never created.
                                 options.txtSavePath.Text = Path.Combine(NewFolder(), "missing")
                                 options.cmdSave.PerformClick()
                             End Sub)
                   StartBrowser().miScreenshot.PerformClick()
                   ' Saving a folder that does not exist stores the desktop default instead of the
                   ' typed path or the earlier value.
                   Assert.Equal(Cropper, Settings().GetSetting("SavePath"))
               End Sub)
    End Sub

End Class
