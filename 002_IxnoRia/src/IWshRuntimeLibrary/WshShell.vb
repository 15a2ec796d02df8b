Namespace IWshRuntimeLibrary

    ''' <summary>
    ''' The Windows Script Host shell interface. Declared as a dispatch interface, calls go by
    ''' DispId alone, so only the member called here is declared.
    ''' </summary>
    <System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.Guid("41904400-BE18-11D3-A28B-00104BD35090"), System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)> _
    Public Interface WshShell

        ' Methods:
        <System.Runtime.InteropServices.DispId(1002)> Function CreateShortcut(ByVal PathLink As String) As Object
    End Interface

End Namespace
