' Stand-in for the SHDocVw interop library of Internet Explorer's browser control: its enums,
' with the Windows SDK's values, and ShellUIHelper, working on the shell's Favorites and desktop
' folders. Only the members that the Example Browser calls.
Imports System.IO

Namespace Global.SHDocVw

    Public Enum OLECMDID
        OLECMDID_SAVEAS = 4
        OLECMDID_PRINT = 6
        OLECMDID_PRINTPREVIEW = 7
        OLECMDID_PAGESETUP = 8
        OLECMDID_PROPERTIES = 10
        OLECMDID_COPY = 12
        OLECMDID_SELECTALL = 17
    End Enum

    Public Enum OLECMDEXECOPT
        OLECMDEXECOPT_DODEFAULT = 0
    End Enum

    Public Enum SecureLockIconConstants
        secureLockIconUnsecure = 0
        secureLockIconMixed = 1
        secureLockIconSecureUnknownBits = 2
        secureLockIconSecure40Bit = 3
        secureLockIconSecure56Bit = 4
        secureLockIconSecureFortezza = 5
        secureLockIconSecure128Bit = 6
    End Enum

    Public Enum BrowserNavConstants
        navOpenInNewWindow = 1
    End Enum

    ''' <summary>
    ''' Favorites are Internet shortcuts: "[InternetShortcut]" then "URL=address", one file each.
    ''' </summary>
    Public Class ShellUIHelper

        Public Sub AddFavorite(ByVal url As String, ByVal title As Object)
            WriteShortcut(Environment.SpecialFolder.Favorites, If(CStr(title), url), url)
        End Sub

        Public Sub AddDesktopComponent(ByVal url As String, ByVal type As String, ByVal left As Object, ByVal top As Object, ByVal width As Object, ByVal height As Object)
            WriteShortcut(Environment.SpecialFolder.DesktopDirectory, url, url)
        End Sub

        ''' <summary>
        ''' Import copies the folder's shortcuts into Favorites; export copies Favorites' into the folder.
        ''' </summary>
        Public Sub ImportExportFavorites(ByVal import As Boolean, ByVal folder As String)
            Dim favorites As String = ShellFolder(Environment.SpecialFolder.Favorites)
            Dim source As String = If(import, folder, favorites)
            Dim target As String = If(import, favorites, folder)
            For Each shortcut As String In Directory.GetFiles(source, "*.url")
                File.Copy(shortcut, Path.Combine(target, Path.GetFileName(shortcut)), True)
            Next
        End Sub

        Public Sub ShowBrowserUI(ByVal name As String, ByVal arg As Object)
            MessageBox.Show("Internet Explorer's """ & name & """ dialog is not available here.", name)
        End Sub

        Private Shared Sub WriteShortcut(ByVal folder As Environment.SpecialFolder, ByVal name As String, ByVal url As String)
            For Each c As Char In Path.GetInvalidFileNameChars()
                name = name.Replace(c, "_"c)
            Next
            File.WriteAllText(Path.Combine(ShellFolder(folder), name & ".url"), "[InternetShortcut]" & vbCrLf & "URL=" & url & vbCrLf)
        End Sub

        Private Shared Function ShellFolder(ByVal folder As Environment.SpecialFolder) As String
            Dim folderPath As String = Environment.GetFolderPath(folder)
            If Not Directory.Exists(folderPath) Then
                Throw New DirectoryNotFoundException("The " & folder.ToString() & " folder """ & folderPath & """ does not exist.")
            End If
            Return folderPath
        End Function

    End Class

End Namespace
