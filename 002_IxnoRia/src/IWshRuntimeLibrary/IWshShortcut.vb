Imports System.Runtime.InteropServices

Namespace IWshRuntimeLibrary

    ''' <summary>
    ''' The Windows Script Host shortcut interface. Declared as a dispatch interface, calls go by
    ''' DispId alone, so the GUID and the DispIds must match it, while members it has and nothing
    ''' here calls (Hotkey, RelativePath, Load) may be left out.
    ''' </summary>
    <System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.Guid("F935DC23-1CF0-11D0-ADB9-00C04FD58A0B"), System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch), System.Reflection.DefaultMember("FullName")> _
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
