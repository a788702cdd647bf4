' Replacement for the Cropper screen-capture library (namespaces Fusion8Design.Win32 and
' Fusion8Design.Cropper): the screen's pixels as a bitmap, and a capture sent to a file, the
' clipboard or the printer. Only the members that the Example Browser calls.
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.IO

Namespace Global.Fusion8Design.Win32

    Public Class Desktop

        Public Shared Function GetBitmap(ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer) As Bitmap
            Dim bmp As New Bitmap(width, height)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.CopyFromScreen(x, y, 0, 0, bmp.Size)
            End Using
            Return bmp
        End Function

    End Class

End Namespace

Namespace Global.Fusion8Design.Cropper

    ''' <summary>
    ''' Files go to the SavePath setting's folder, as "Capture N" with the first free N, and JPEG
    ''' files use the JpegQuality setting: the settings that the screenshot options store.
    ''' </summary>
    Public Class CaptureOutput
        Implements IDisposable

        Private ReadOnly image As Image
        Private ReadOnly settings As New Global.Sylenix.Framework.AppSettings(Global.Sylenix.Framework.AppSettings.Config.PrivateFile)

        Public Sub New(ByVal image As Image)
            Me.image = image
        End Sub

        ''' <summary>
        ''' With thumbnail True, "Capture N thumb" is written too, its longer side thumbMaxSize.
        ''' </summary>
        Public Sub SaveToFile(ByVal format As String, ByVal thumbMaxSize As Integer, ByVal thumbnail As Boolean)
            Dim extension As String
            Select Case LCase(format)
                Case "bmp" : extension = ".bmp"
                Case "jpeg" : extension = ".jpg"
                Case "png" : extension = ".png"
                Case Else : Throw New ArgumentException("Unknown image format """ & format & """.")
            End Select
            Dim folder As String = settings.GetSetting("SavePath")
            Directory.CreateDirectory(folder)
            Dim number As Integer = 1
            Do While File.Exists(Path.Combine(folder, "Capture " & number & extension))
                number += 1
            Loop
            Dim name As String = Path.Combine(folder, "Capture " & number)
            Save(image, name & extension, extension)
            If thumbnail Then
                Dim scale As Double = thumbMaxSize / Math.Max(image.Width, image.Height)
                Using thumb As New Bitmap(image, Math.Max(1, CInt(image.Width * scale)), Math.Max(1, CInt(image.Height * scale)))
                    Save(thumb, name & " thumb" & extension, extension)
                End Using
            End If
        End Sub

        ''' <summary>
        ''' A copy: Mono's clipboard keeps the Image itself until it is pasted, and the caller
        ''' disposes its own.
        ''' </summary>
        Public Sub SaveToClipboard()
            Clipboard.SetImage(New Bitmap(image))
        End Sub

        Public Sub Print()
            Using document As New PrintDocument
                AddHandler document.PrintPage, Sub(sender, e) e.Graphics.DrawImage(image, e.MarginBounds.Location)
                document.Print()
            End Using
        End Sub

        ''' <summary>
        ''' Nothing to release: the image belongs to the caller.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        Private Sub Save(ByVal picture As Image, ByVal fileName As String, ByVal extension As String)
            Using stream As New FileStream(fileName, FileMode.CreateNew)
                Select Case extension
                    Case ".jpg"
                        Dim quality As New EncoderParameters(1)
                        quality.Param(0) = New EncoderParameter(Imaging.Encoder.Quality, CLng(settings.GetSetting("JpegQuality")))
                        picture.Save(stream, ImageCodecInfo.GetImageEncoders().First(Function(codec) codec.FormatID = ImageFormat.Jpeg.Guid), quality)
                    Case ".png"
                        picture.Save(stream, ImageFormat.Png)
                    Case Else
                        picture.Save(stream, ImageFormat.Bmp)
                End Select
            End Using
        End Sub

    End Class

End Namespace
