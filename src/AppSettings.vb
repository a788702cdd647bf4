Imports System.IO

Namespace Global.Sylenix.Framework

    ''' <summary>
    ''' Stores string settings as key=value lines in a private file of this program for the current
    ''' user. Every call reads or writes the file, so all instances see each other's changes.
    ''' </summary>
    Public Class AppSettings

        Public Enum Config
            PrivateFile
        End Enum

        Private ReadOnly path As String

        Public Sub New(ByVal store As Config)
            path = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Sylenix", GetType(AppSettings).Assembly.GetName().Name & ".settings")
        End Sub

        ''' <summary>
        ''' Returns Nothing for a key that was never saved.
        ''' </summary>
        Public Function GetSetting(ByVal key As String) As String
            Dim settings As Dictionary(Of String, String) = Read()
            If settings.ContainsKey(key) Then Return settings(key)
            Return Nothing
        End Function

        Public Sub SaveSetting(ByVal key As String, ByVal value As Object)
            Dim settings As Dictionary(Of String, String) = Read()
            settings(key) = CStr(value)
            Directory.CreateDirectory(System.IO.Path.GetDirectoryName(path))
            File.WriteAllLines(path, settings.Select(Function(pair) pair.Key & "=" & pair.Value))
        End Sub

        Private Function Read() As Dictionary(Of String, String)
            Dim settings As New Dictionary(Of String, String)
            If File.Exists(path) Then
                For Each line As String In File.ReadAllLines(path)
                    Dim split As Integer = line.IndexOf("="c)
                    If split > 0 Then settings(line.Substring(0, split)) = line.Substring(split + 1)
                Next
            End If
            Return settings
        End Function

    End Class

End Namespace
