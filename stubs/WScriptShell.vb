' Stand-in for the Windows Script Host's WScript.Shell COM server, which does not exist off
' Windows. CreateObject("WScript.Shell") creates this class by its ProgId. A saved shortcut is a
' small text file at the shortcut's path that lists its fields; it is not a Windows .lnk file.
<System.Runtime.InteropServices.ProgId("WScript.Shell")> _
Public Class WScriptShell
    Implements IWshRuntimeLibrary.WshShell

    Public Function CreateShortcut(ByVal PathLink As String) As Object Implements IWshRuntimeLibrary.WshShell.CreateShortcut
        Return New WshShortcut(PathLink)
    End Function
End Class

Public Class WshShortcut
    Implements IWshRuntimeLibrary.IWshShortcut
    Private ReadOnly path As String

    Public Sub New(ByVal path As String)
        Me.path = path
    End Sub

    Public ReadOnly Property FullName As String Implements IWshRuntimeLibrary.IWshShortcut.FullName
        Get
            Return path
        End Get
    End Property
    Public Property Arguments As String Implements IWshRuntimeLibrary.IWshShortcut.Arguments
    Public Property Description As String Implements IWshRuntimeLibrary.IWshShortcut.Description
    Public Property IconLocation As String Implements IWshRuntimeLibrary.IWshShortcut.IconLocation
    Public Property TargetPath As String Implements IWshRuntimeLibrary.IWshShortcut.TargetPath
    Public Property WindowStyle As Integer Implements IWshRuntimeLibrary.IWshShortcut.WindowStyle
    Public Property WorkingDirectory As String Implements IWshRuntimeLibrary.IWshShortcut.WorkingDirectory

    Public Sub Save() Implements IWshRuntimeLibrary.IWshShortcut.Save
        ' The installer joins the folder and the name with "\", which is no separator off Windows.
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(path.Replace("\"c, IO.Path.DirectorySeparatorChar)))
        My.Computer.FileSystem.WriteAllText(path, "TargetPath=" & TargetPath & vbCrLf & "Arguments=" & Arguments & vbCrLf & "Description=" & Description & vbCrLf & "IconLocation=" & IconLocation & vbCrLf & "WorkingDirectory=" & WorkingDirectory & vbCrLf & "WindowStyle=" & WindowStyle & vbCrLf, False)
    End Sub
End Class
