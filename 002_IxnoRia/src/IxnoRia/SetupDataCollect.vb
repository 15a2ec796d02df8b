Namespace IxnoRia
''' <summary>
''' Esta ventana ser usada para capturar los datos del usuario. En concreto:
''' - Nombre de la aplicación
''' - Donde instalar
''' - Terminos (Si hubiera)
''' Tambien muestra la ventana acerca de.
''' </summary>
Public Class SetupDataCollect
    Dim appname, appsetupdir, appshortcuttitle, appshortcutexename As String
    ''' <summary>
    ''' Evento que se lanza al cargar la ventana.
    ''' </summary>
    Private Sub SetupDataCollect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim setupconf As String
        ' Relative path, so setup.conf is looked up in the current working directory. A missing
        ' file throws here, before any control is set up.
        setupconf = My.Computer.FileSystem.ReadAllText("setup.conf")
        ' Lines are split on CR alone. In a CRLF file every part after the first starts with LF,
        ' which the inner Replace strips. For example, "App\r\nDir\r\n" gives "App" and "\nDir",
        ' which become "App" and "Dir". Fewer than three CRs in the file makes the index throw.
        appname = Replace(Replace(Replace(Split(setupconf, vbCr)(0), vbLf, ""), vbCr, ""), vbCrLf, "")
        appsetupdir = Replace(Replace(Replace(Split(setupconf, vbCr)(1), vbLf, ""), vbCr, ""), vbCrLf, "")
        appshortcuttitle = Replace(Replace(Replace(Split(setupconf, vbCr)(2), vbLf, ""), vbCr, ""), vbCrLf, "")
        appshortcutexename = Replace(Replace(Replace(Split(setupconf, vbCr)(3), vbLf, ""), vbCr, ""), vbCrLf, "")
        ' Preset so the folder dialog opens at Program Files the first time.
        FolderBrowserDialog.SelectedPath = My.Computer.FileSystem.SpecialDirectories.ProgramFiles
        CancelBtn.HoverColor = Color.IndianRed
        InstallButton.HoverColor = Color.LightGreen
        AboutBtn.HoverColor = Color.LightSkyBlue
        BrowseBtn.HoverColor = Color.LightSkyBlue
        ' The default folder is Program Files plus the second config line, for example "C:\Program
        ' Files" + "\" + "MyApp".
        InstallOnBox.Text = My.Computer.FileSystem.SpecialDirectories.ProgramFiles + "\" + (appsetupdir)

        ' The licence is optional. Without license.rtf the box stays empty and Install can still
        ' be pressed.
        If My.Computer.FileSystem.FileExists("license.rtf") Then
            License.LoadFile("license.rtf")
        End If
        ' This must run after appname is read. It replaces every $APPNAME in the designer text.
        AppInfoDesc.Text = Replace(AppInfoDesc.Text, "$APPNAME", appname)
    End Sub
    ''' <summary>
    ''' Evento disparado cuando el cursor entra en la caja de texto.
    ''' </summary>
    ''' <param name="sender">Objeto emisor</param>
    ''' <param name="e">Evento</param>
    ''' <remarks>Oscurece el fondo de la caja de texto.</remarks>
    Private Sub InstallOnBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InstallOnBox.MouseEnter
        InstallOnBox.BackColor = Color.DimGray
    End Sub
    ''' <summary>
    ''' Evento disparado cuando el cursor sale de la caja de texto.
    ''' </summary>
    ''' <param name="sender">Objeto emisor</param>
    ''' <param name="e">Evento</param>
    ''' <remarks>Restaura el fondo claro de la caja de texto.</remarks>
    Private Sub InstallOnBox_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InstallOnBox.MouseLeave
        InstallOnBox.BackColor = Color.WhiteSmoke
    End Sub
    ''' <summary>
    ''' Evento que se dispara cuando se hace click en el botón explorar.
    ''' </summary>
    ''' <param name="sender">Objeto emisor</param>
    ''' <param name="e">Evento</param>
    Private Sub BrowseBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseBtn.Click
        ' On Cancel the box keeps the folder it holds, typed or browsed.
        If FolderBrowserDialog.ShowDialog() = DialogResult.OK Then
            InstallOnBox.Text = (FolderBrowserDialog.SelectedPath)
        End If
    End Sub
    ''' <summary>
    ''' Evento que se dispara cuando se hace click en el botón cancelar.
    ''' </summary>
    ''' <param name="sender">Objeto emisor</param>
    ''' <param name="e">Evento</param>
    Private Sub CancelBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelBtn.Click
        Dim cancel As Integer = MsgBox("The application is not installed yet. If you cancel now, changes on your system will be reverted. Are you sure?", vbQuestion + vbYesNo, "Quit")
        ' End stops the process at once, without raising form closing events.
        If cancel = MsgBoxResult.Yes Then End
    End Sub
    ''' <summary>
    ''' Evento que se dispara cuando se hace click en el botón Acerca de...
    ''' </summary>
    ''' <param name="sender">Objeto emisor</param>
    ''' <param name="e">Evento</param>
    Private Sub AboutBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutBtn.Click
        MsgBox("LORREVEX Installer R1." + vbCrLf + "(c) 2012, LORREVEX Software & Services." + vbCrLf + "This program is free software: you can redistribute it and/or modify it under the terms of the GNU General Public License as published by the Free Software Foundation, either version 3 of the License, or (at your option) any later version. This program is distributed in the hope that it will be useful, but WITHOUT ANY WARRANTY; without even the implied warranty of MERCHANTABILITY or FITNESS FOR A PARTICULAR PURPOSE.  See the GNU General Public License for more details. You should have received a copy of the GNU General Public License along with this program.  If not, see <http://www.gnu.org/licenses/>. -- The GNU General Public License is not included with the resulting installers of Installer R1, please go to the previous page to read it.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "About")
    End Sub
    ''' <summary>
    ''' Viva! Ahora empezamos la instalación.
    ''' </summary>
    ''' <param name="sender">Objeto emisor</param>
    ''' <param name="e">Evento</param>
    Private Sub InstallButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InstallButton.Click
        InstallProgress.Show()
        ' Update paints the progress screen now, before this form hides and performsetup is called
        ' on the UI thread.
        InstallProgress.Update()
        Me.Hide()
        ' The exe name and shortcut title are passed in the reverse of their setup.conf order. The
        ' folder is whatever the box holds, typed or browsed.
        InstallProgress.performsetup(appname, InstallOnBox.Text, appshortcutexename, appshortcuttitle)

    End Sub
End Class
End Namespace
