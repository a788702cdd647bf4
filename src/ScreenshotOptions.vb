' Lets the user edit screenshot settings held in an AppSettings store. The form loads each saved
' value into its controls, and the radio buttons record the chosen output in a format field. Save
' writes every control back before closing. Cancel closes without writing, and the folder button
' only copies the chosen path into the text box.
Imports Sylenix.Framework, System.IO

Partial Public Class ScreenshotOptions

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdSelectPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectPath.Click
        If Me.fbdPath.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.txtSavePath.Text = fbdPath.SelectedPath
        End If
    End Sub

    Private cfg As New AppSettings(AppSettings.Config.PrivateFile)

    ''' <summary>
    ''' Fills the controls in a fixed order; the first exception, such as CDec or CBool failing on a
    ''' missing or non-numeric value, ends loading there and leaves later controls at their designer
    ''' values.
    ''' </summary>
    Private Sub ScreenshotOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.txtSavePath.Text = cfg.GetSetting("SavePath")
            Select Case cfg.GetSetting("Format")
                Case "Jpeg"
                    rbJpeg.Checked = True
                Case "Png"
                    rbPng.Checked = True
                Case "Clipboard"
                    rbCliboard.Checked = True
                Case "Printer"
                    rbPrinter.Checked = True
                ' Any value other than the four names, including an absent one, selects Bmp.
                Case Else
                    rbBmp.Checked = True
            End Select
            Me.txtThumbSize.Text = cfg.GetSetting("ThumbMaxSize")
            Me.JpegQuality.Value = CDec(cfg.GetSetting("JpegQuality"))
            Me.cbThumb.Checked = CBool(cfg.GetSetting("Thumbnail"))
            Me.cbRecord.Checked = CBool(cfg.GetSetting("Record"))
            Me.RecordRate.Value = CDec(cfg.GetSetting("RecordRate"))
        Catch
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If Not Directory.Exists(txtSavePath.Text) Then
                ' A path that is not an existing folder is replaced by Cropper under the desktop
                ' path, and that path is stored whether or not the folder exists.
                txtSavePath.Text = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory) & "\Cropper"
            End If
            cfg.SaveSetting("SavePath", txtSavePath.Text)
            cfg.SaveSetting("Format", format)
            cfg.SaveSetting("JpegQuality", CStr(JpegQuality.Value))
            cfg.SaveSetting("Thumbnail", CStr(cbThumb.Checked))
            cfg.SaveSetting("ThumbMaxSize", txtThumbSize.Text)
            cfg.SaveSetting("Record", CStr(cbRecord.Checked))
            cfg.SaveSetting("RecordRate", CStr(RecordRate.Value))
            ' Close runs only if every save succeeded; an exception leaves the form open.
            Close()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Holds the output name written as Format; setting a radio button's Checked in Load raises its
    ''' handler, so this follows the loaded choice.
    ''' </summary>
    Private format As String = "bmp"

    Private Sub rbBmp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbBmp.CheckedChanged
        format = "Bmp"
    End Sub

    Private Sub rbJpeg_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbJpeg.CheckedChanged
        format = "Jpeg"
    End Sub

    Private Sub rbPng_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPng.CheckedChanged
        format = "Png"
    End Sub

    Private Sub rbCliboard_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCliboard.CheckedChanged
        format = "Clipboard"
    End Sub

    Private Sub rbPrinter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPrinter.CheckedChanged
        format = "Printer"
    End Sub

End Class
