' Runs a file-copy installer on a form. performsetup copies each file listed in files.DAT into the
' target folder, writes the registry values listed in registry.DAT, records the app name and
' creates two Start Menu shortcuts. The Paint handler turns the shared installationprogress field
' into a progress bar width. The path field set by performsetup is what CreateShortCut and the
' cancel button pass to forcecancel, which deletes that folder and ends the process.
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.FileIO

Namespace IxnoRia
Public Class InstallProgress
    ''' <summary>
    ''' Percent complete, 0 to 100, read by the Paint handler to size the bar.
    ''' </summary>
    Dim installationprogress As Integer
    Dim path As String
    Private Sub CreateShortCut(ByVal FileName As String, ByVal Title As String, ByVal SetupPath As String, ByVal AppName As String)
        Try
            Dim shell As IWshRuntimeLibrary.WshShell = CreateObject("WScript.Shell")
            ' The link goes in the current user's Start Menu Programs folder and is named after
            ' Title.
            Dim mylnk As IWshRuntimeLibrary.IWshShortcut = shell.CreateShortcut(My.Computer.FileSystem.SpecialDirectories.Programs + "\" + Title + ".lnk")
            With mylnk
                .TargetPath = FileName
                .Description = Title
                .WorkingDirectory = SetupPath
                ' The ", 0" suffix selects the first icon inside the target executable.
                .IconLocation = FileName + ", 0"
                .Arguments = String.Empty
                .WindowStyle = 1
                .Save()
            End With

        Catch ex As Exception
            If ex.Message <> "" Then
                If MsgBox("There was an error during a file update. You may continue, but we recommend you to abort Setup. Do you want to continue?" & vbNewLine & ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.YesNo, "Error") = MsgBoxResult.No Then
                    forcecancel(path)

                End If

            End If

        End Try

    End Sub
    Public Sub performsetup(ByVal AppName As String, ByVal AppPath As String, ByVal AppShortcutExe As String, ByVal AppShortcutTitle As String)
        Dim copied As Integer
        Me.Update()
        Me.Update()
        path = AppPath
        ' Both list files are read relative to the current working directory, and each listed name
        ' is copied to the same relative name under AppPath.
        Dim files As String = My.Computer.FileSystem.ReadAllText("files.DAT")
        ' Appending these two names makes the uninstaller and the file list part of the copy.
        files = files & vbNewLine & "unins.exe" & vbNewLine & "files.DAT"
        Dim registry As String = My.Computer.FileSystem.ReadAllText("registry.DAT")
        Dim piece As String
        Dim entry As String
        Dim rkey As String
        Dim rvalue As String
        Dim rdata As String
        ' Splitting on CR and then stripping LF from each piece handles both CRLF and CR line
        ' ends, and blank pieces are skipped below.
        For Each piece In Split(files, vbCr)
            entry = Replace(Replace(Replace(piece, vbCr, ""), vbLf, ""), vbCrLf, "")
            If entry = "" Then
            Else

                Try
                    My.Computer.FileSystem.CopyFile(entry, AppPath & "\" & entry, True)
                    copied = copied + 1
                    ' Copies fill only 90 percent of the bar, for example 3 copied out of 10 split
                    ' pieces gives Truncate(270 / 10) = 27. Blank pieces count toward the total,
                    ' so the bar can stop short of 90.
                    installationprogress = Math.Truncate((copied * 90) / Split(files, vbCr).Count)
                    Me.Refresh()
                Catch ex As Exception
                    If ex.Message <> "" Then
                        If MsgBox("There was an error during a file update. You may continue, but we recommend you to abort Setup. Do you want to continue?" & vbNewLine & "Detalles del error: " & ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.YesNo, "Error") = MsgBoxResult.No Then
                            forcecancel(AppPath)
                        End If
                    End If
                End Try
            End If

        Next

        If registry = "" Then
        Else
            For Each piece In Split(registry, vbCr)
                entry = Replace(Replace(Replace(piece, vbCr, ""), vbLf, ""), vbCrLf, "")
                If entry <> "" Then
                    ' Each registry line has the form key=valueName=data and is written as a
                    ' string value.
                    rkey = Split(entry, "=")(0)
                    rvalue = Split(entry, "=")(1)
                    rdata = Split(entry, "=")(2)
                    My.Computer.Registry.SetValue(rkey, rvalue, rdata, RegistryValueKind.String)
                End If
                Update()

            Next

        End If
        ' False overwrites any existing file rather than appending to it.
        My.Computer.FileSystem.WriteAllText(AppPath & "\$appname.app", AppName, False)


        CreateShortCut(AppPath & "\" & AppShortcutExe, AppShortcutTitle, AppPath, AppName)
        CreateShortCut(AppPath & "\unins.exe", "Uninstall " & AppName, AppPath, AppName)
        installationprogress = 100
        Refresh()
        ProgBarBack.BackColor = Color.Blue
        AppInfoDesc.Text = "Setup done. You may now run your program by using Start Menu icons."
        AppInstallationTitle.Text = "done"
        CancelBtn.BackColor = Color.Green
        ' This caption doubles as the state flag checked in CancelBtn_Click.
        CancelBtn.Text = "Cerrar"
    End Sub

    Private Sub CancelBtn_Click(sender As Object, e As System.EventArgs) Handles CancelBtn.Click
        ' Once setup has finished, the button just ends the process with no rollback.
        If CancelBtn.Text = "Cerrar" Then
            End

        Else

            If MsgBox("The application is not installed yet. If you cancel now, changes on your system will be reverted. Are you sure?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, Nothing) = MsgBoxResult.Yes Then
                forcecancel(path)

            End If

        End If

    End Sub

    Public Sub forcecancel(ByVal AppPath As String)
        ProgBarBack.Visible = False
        ProgBarFore.Visible = False
        AppInfoDesc.Text = "Aborting Setup..."
        AppInstallationTitle.Text = "Please wait."
        CancelBtn.Enabled = False

        Try
            ' Removes the whole install folder, and any failure is ignored so the cancel message
            ' and exit still happen.
            My.Computer.FileSystem.DeleteDirectory(AppPath, DeleteDirectoryOption.DeleteAllContents)
        Catch ex As Exception
        End Try

        MsgBox("Setup has been cancelled.", MsgBoxStyle.Exclamation, "Warning")
        End

    End Sub

    Private Sub InstallProgress_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' 100 percent maps to a width of 450 pixels, so 50 gives 225. The Refresh calls after each
        ' change of installationprogress force this repaint.
        ProgBarFore.Width = ((installationprogress * 450) / 100)

    End Sub
End Class
End Namespace
