Imports System.Runtime.InteropServices

Namespace IWshRuntimeLibrary

    ''' <summary>
    ''' ComImport interfaces default to dual, so the GUID, the DispIds and the declaration order
    ''' must all match the Windows Script Host shortcut interface. Reordering or renumbering members
    ''' breaks the calls.
    ''' </summary>
    <System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.Guid("F935DC23-1CF0-11D0-ADB9-00C04FD58A0B"), System.Reflection.DefaultMember("FullName")> _
    Public Interface IWshShortcut

        ' Properties:
        <System.Runtime.InteropServices.DispIdAttribute(0)> ReadOnly Property FullName() As String
        <System.Runtime.InteropServices.DispIdAttribute(1000)> Property Arguments() As String
        <System.Runtime.InteropServices.DispIdAttribute(1001)> Property Description() As String
        <System.Runtime.InteropServices.DispIdAttribute(1003)> Property IconLocation() As String
        <System.Runtime.InteropServices.DispIdAttribute(1005)> Property TargetPath() As String
        <System.Runtime.InteropServices.DispIdAttribute(1006)> Property WindowStyle() As Integer
        <System.Runtime.InteropServices.DispIdAttribute(1007)> Property WorkingDirectory() As String

        ' Methods:
        <System.Runtime.InteropServices.DispId(2001)> Sub Save()
    End Interface

End Namespace
