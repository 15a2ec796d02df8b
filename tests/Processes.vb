''' <summary>
''' Starts the programs the tests drive as child processes.
''' </summary>
Module Processes
    ''' <summary>A new empty folder under the temporary folder.</summary>
    Function NewFolder() As String
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    End Function

    ''' <summary>Starts one of the built programs (calc.exe, App.exe) under mono in the folder.</summary>
    Function StartBuilt(ByVal exe As String, ByVal folder As String, Optional ByVal args As String = "", Optional ByVal readOutput As Boolean = False) As Process
        Return Start("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, exe) & """ " & args, folder, readOutput)
    End Function

    Function Start(ByVal program As String, ByVal args As String, ByVal folder As String, ByVal readOutput As Boolean) As Process
        Return Process.Start(New ProcessStartInfo(program, args) With {.WorkingDirectory = folder, .UseShellExecute = False, .RedirectStandardOutput = readOutput})
    End Function

    ''' <summary>Waits for the process to end and returns what it printed.</summary>
    Function Output(ByVal p As Process) As String
        Using p
            Dim printed As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return printed
        End Using
    End Function
End Module
