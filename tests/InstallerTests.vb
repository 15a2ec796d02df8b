<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the installer's forms in this process, with a package folder as the current directory.
''' </summary>
Public Class InstallerTests
    Implements IDisposable
    ''' <summary>
    ''' Each test instance gets its own package folder, and the app name takes that folder's random
    ''' name, so shortcuts and registry keys from different runs do not collide.
    ''' </summary>
    Private ReadOnly package As String = NewFolder()
    Private ReadOnly name As String = "IxnoRiaTest" & Path.GetFileNameWithoutExtension(package)
    Private ReadOnly startFolder As String = Environment.CurrentDirectory

    Public Sub New()
        ' setup.conf holds four lines in the order the asserts below read them back: app name,
        ' folder name, shortcut title, then the program to run.
        File.WriteAllText(Path.Combine(package, "setup.conf"), name & " App" & vbCrLf & name & vbCrLf & name & " Title" & vbCrLf & "run.exe" & vbCrLf)
        File.WriteAllText(Path.Combine(package, "files.DAT"), "run.exe" & vbCrLf & "notes.txt" & vbCrLf)
        File.WriteAllText(Path.Combine(package, "run.exe"), "program")
        File.WriteAllText(Path.Combine(package, "notes.txt"), "notes")
        ' unins.exe is not listed in files.DAT, yet InstallsPackage expects it, and files.DAT
        ' itself, in the target.
        File.WriteAllText(Path.Combine(package, "unins.exe"), "uninstaller")
        File.WriteAllText(Path.Combine(package, "registry.DAT"), "")
        File.WriteAllText(Path.Combine(package, "license.rtf"), "{\rtf1\ansi Free to use.\par}")
        ' The forms open package files by relative path, so the current directory must point here;
        ' because it is process-wide, the assembly turns off parallel test runs.
        Environment.CurrentDirectory = package
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.CurrentDirectory = startFolder
        ' Installing writes these shortcuts into the user's Programs folder, outside the package,
        ' so they are removed by hand; File.Delete does nothing when one is absent.
        For Each lnk As String In {name & " Title", "Uninstall " & name & " App"}
            File.Delete(Path.Combine(My.Computer.FileSystem.SpecialDirectories.Programs, lnk & ".lnk"))
        Next
        Directory.Delete(package, True)
    End Sub

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub SetupScreenShowsPackage(ByVal withLicense As Boolean)
        If Not withLicense Then File.Delete("license.rtf")
        Using form As New IxnoRia.SetupDataCollect()
            form.Show()
            Assert.Equal(My.Computer.FileSystem.SpecialDirectories.ProgramFiles & "\" & name, form.Controls("InstallOnBox").Text)
            Assert.StartsWith("You're about to install " & name & " App in your computer.", form.Controls("AppInfoDesc").Text)
            Assert.Equal(If(withLicense, "Free to use.", ""), form.Controls("License").Text.Trim())
            form.Controls("InstallOnBox").Text = "/srv/typed"
            ' The browse dialog is modal, so PerformClick blocks; the timer still ticks inside the
            ' dialog's message loop and cancels the last open form, which is the dialog, so a
            ' cancelled browse must leave the typed path unchanged.
            Using closer As New Timer With {.Interval = 500, .Enabled = True}
                AddHandler closer.Tick, Sub() Application.OpenForms.Cast(Of Form).Last().DialogResult = DialogResult.Cancel
                CType(form.Controls("BrowseBtn"), Button).PerformClick()
            End Using
            Assert.Equal("/srv/typed", form.Controls("InstallOnBox").Text)
        End Using
    End Sub

    ''' <summary>
    ''' Exposes the protected mouse handlers so the test can drive the hover and press states
    ''' without real input.
    ''' </summary>
    Private Class PressableButton
        Inherits IxnoRia.MetroButton
        Public Sub Raise(ByVal e As String)
            Dim mouse As New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)
            Select Case e
                Case "Enter" : OnMouseEnter(EventArgs.Empty)
                Case "Leave" : OnMouseLeave(EventArgs.Empty)
                Case "Down" : OnMouseDown(mouse)
                Case "Up" : OnMouseUp(mouse)
            End Select
        End Sub
    End Class

    <Fact>
    Public Sub MetroButtonSwapsColoursAndImages()
        Dim normal As New Bitmap(1, 1), hover As New Bitmap(1, 1), active As New Bitmap(1, 1)
        Using button As New PressableButton With {.BackColor = Color.Red, .HoverColor = Color.SkyBlue, .Image = normal, .HoverImage = hover, .ActiveImage = active, .UseActiveAndHoverImages = True}
            button.Raise("Enter")
            Assert.Equal(Color.SkyBlue, button.BackColor)
            Assert.Same(hover, button.Image)
            ' Pressing shows the active image; releasing returns to the hover image because the
            ' pointer is still over the button.
            button.Raise("Down")
            Assert.Same(active, button.Image)
            button.Raise("Up")
            Assert.Same(hover, button.Image)
            button.Raise("Leave")
            Assert.Equal(Color.Red, button.BackColor)
            Assert.Same(normal, button.Image)
        End Using
    End Sub

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub InstallsPackage(ByVal withRegistry As Boolean)
        Dim key As String = "HKEY_CURRENT_USER\Software\" & name
        ' A registry.DAT line reads key=value name=data, so this one should write Folder =
        ' installed under the key; the empty file checks that an install with no entries still
        ' succeeds.
        File.WriteAllText("registry.DAT", If(withRegistry, key & "=Folder=installed" & vbCrLf, ""))
        Dim target As String = Path.Combine(package, "target")
        Using form As New IxnoRia.InstallProgress()
            form.Show()
            form.performsetup(name & " App", target, "run.exe", name & " Title")
            For Each copied As String In {"run.exe", "notes.txt", "unins.exe", "files.DAT"}
                Assert.Equal(File.ReadAllText(copied), File.ReadAllText(Path.Combine(target, copied)))
            Next
            Assert.Equal(name & " App", File.ReadAllText(Path.Combine(target, "$appname.app")))
            If withRegistry Then
                Assert.Equal("installed", My.Computer.Registry.GetValue(key, "Folder", Nothing))
                My.Computer.Registry.CurrentUser.DeleteSubKey("Software\" & name)
            End If
            Dim programs As String = My.Computer.FileSystem.SpecialDirectories.Programs
            ' The shortcuts are the stub's text files, so their TargetPath line can be matched;
            ' the installer joins target and program with a backslash.
            Assert.Contains("TargetPath=" & target & "\run.exe", File.ReadAllText(Path.Combine(programs, name & " Title.lnk")))
            Assert.Contains("TargetPath=" & target & "\unins.exe", File.ReadAllText(Path.Combine(programs, "Uninstall " & name & " App.lnk")))
            ' After a finished install the cancel button reads Cerrar and the progress bar's fore
            ' shape is 450 pixels wide.
            Assert.Equal("Cerrar", form.Controls("CancelBtn").Text)
            Dim shapes As Microsoft.VisualBasic.PowerPacks.ShapeContainer = form.Controls("ShapeContainer1")
            Assert.Equal(450, CType(shapes.Shapes.Single(Function(s) s.Name = "ProgBarFore"), Microsoft.VisualBasic.PowerPacks.RectangleShape).Width)
        End Using
    End Sub

    Private Function Xdotool(ByVal args As String) As String
        ' timeout ends any xdotool call after 30 seconds, so a window that never appears fails the
        ' test instead of hanging it; search --sync waits for the window.
        Return Output(Start("timeout", "30 xdotool " & args, package, True)).Trim()
    End Function

    Private Sub Click(ByVal window As String)
        Xdotool("mousemove --window " & window & " 5 5 click 1")
    End Sub

    <Fact>
    Public Sub AnsweringNoToACopyErrorRemovesTheTarget()
        ' A listed file that the package lacks makes the copy fail partway and brings up a prompt
        ' with a No button.
        File.AppendAllText("files.DAT", "missing.txt" & vbCrLf)
        Dim target As String = My.Computer.FileSystem.SpecialDirectories.ProgramFiles & "/" & name
        Dim setup As Process = StartBuilt("App.exe", package)
        Try
            Click(Xdotool("search --sync --onlyvisible --name ""^I accept, install$"""))
            Dim no As String = Xdotool("search --sync --onlyvisible --name ""^No$""")
            Assert.True(File.Exists(Path.Combine(target, "run.exe")))
            Click(no)
            ' After No, a message with OK follows; once it is closed, setup must exit and the
            ' target folder must be gone.
            Click(Xdotool("search --sync --onlyvisible --name ""^OK$"""))
            Assert.True(setup.WaitForExit(30000))
            Assert.False(Directory.Exists(target))
        Finally
            ' Cleanup runs even when an assert fails, so a stuck setup or a leftover install does
            ' not affect later tests.
            If Not setup.HasExited Then setup.Kill()
            If Directory.Exists(target) Then Directory.Delete(target, True)
        End Try
    End Sub
End Class
