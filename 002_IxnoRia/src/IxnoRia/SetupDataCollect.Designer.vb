Namespace IxnoRia
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SetupDataCollect
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.AppInstallationTitle = New System.Windows.Forms.Label()
        Me.AppInfoDesc = New System.Windows.Forms.Label()
        Me.License = New System.Windows.Forms.RichTextBox()
        Me.InstallOnLbl = New System.Windows.Forms.Label()
        Me.InstallOnBox = New System.Windows.Forms.TextBox()
        Me.AboutBtn = New IxnoRia.MetroButton()
        Me.BrowseBtn = New IxnoRia.MetroButton()
        Me.InstallButton = New IxnoRia.MetroButton()
        Me.CancelBtn = New IxnoRia.MetroButton()
        Me.FolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.SuspendLayout()
        '
        'AppInstallationTitle
        '
        Me.AppInstallationTitle.AutoSize = True
        Me.AppInstallationTitle.Font = New System.Drawing.Font("Segoe UI", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AppInstallationTitle.Location = New System.Drawing.Point(12, 9)
        Me.AppInstallationTitle.Name = "AppInstallationTitle"
        Me.AppInstallationTitle.Size = New System.Drawing.Size(147, 45)
        Me.AppInstallationTitle.TabIndex = 2
        Me.AppInstallationTitle.Text = "welcome"
        '
        'AppInfoDesc
        '
        Me.AppInfoDesc.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AppInfoDesc.Location = New System.Drawing.Point(17, 64)
        Me.AppInfoDesc.Name = "AppInfoDesc"
        Me.AppInfoDesc.Size = New System.Drawing.Size(504, 49)
        Me.AppInfoDesc.TabIndex = 3
        Me.AppInfoDesc.Text = "You're about to install $APPNAME in your computer. Please read and accept the fol" & _
            "lowing terms before continuing."
        '
        'License
        '
        Me.License.BackColor = System.Drawing.Color.White
        Me.License.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.License.Location = New System.Drawing.Point(21, 116)
        Me.License.Name = "License"
        Me.License.ReadOnly = True
        Me.License.Size = New System.Drawing.Size(500, 200)
        Me.License.TabIndex = 4
        Me.License.Text = ""
        '
        'InstallOnLbl
        '
        Me.InstallOnLbl.AutoSize = True
        Me.InstallOnLbl.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InstallOnLbl.Location = New System.Drawing.Point(12, 329)
        Me.InstallOnLbl.Name = "InstallOnLbl"
        Me.InstallOnLbl.Size = New System.Drawing.Size(76, 21)
        Me.InstallOnLbl.TabIndex = 5
        Me.InstallOnLbl.Text = "Install to: "
        '
        'InstallOnBox
        '
        Me.InstallOnBox.BackColor = System.Drawing.Color.WhiteSmoke
        Me.InstallOnBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InstallOnBox.Location = New System.Drawing.Point(107, 329)
        Me.InstallOnBox.Name = "InstallOnBox"
        Me.InstallOnBox.Size = New System.Drawing.Size(301, 20)
        Me.InstallOnBox.TabIndex = 6
        '
        'AboutBtn
        '
        Me.AboutBtn.ActiveImage = Nothing
        Me.AboutBtn.BackColor = System.Drawing.Color.SkyBlue
        Me.AboutBtn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AboutBtn.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AboutBtn.ForeColor = System.Drawing.Color.Black
        Me.AboutBtn.HoverColor = System.Drawing.Color.SkyBlue
        Me.AboutBtn.HoverImage = Nothing
        Me.AboutBtn.Location = New System.Drawing.Point(16, 365)
        Me.AboutBtn.Name = "AboutBtn"
        Me.AboutBtn.Size = New System.Drawing.Size(100, 30)
        Me.AboutBtn.TabIndex = 8
        Me.AboutBtn.Text = "About"
        Me.AboutBtn.UseActiveAndHoverImages = False
        Me.AboutBtn.UseVisualStyleBackColor = False
        '
        'BrowseBtn
        '
        Me.BrowseBtn.ActiveImage = Nothing
        Me.BrowseBtn.BackColor = System.Drawing.Color.LightSkyBlue
        Me.BrowseBtn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BrowseBtn.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BrowseBtn.ForeColor = System.Drawing.Color.Black
        Me.BrowseBtn.HoverColor = System.Drawing.Color.SkyBlue
        Me.BrowseBtn.HoverImage = Nothing
        Me.BrowseBtn.Location = New System.Drawing.Point(421, 328)
        Me.BrowseBtn.Name = "BrowseBtn"
        Me.BrowseBtn.Size = New System.Drawing.Size(100, 21)
        Me.BrowseBtn.TabIndex = 7
        Me.BrowseBtn.Text = "Browse..."
        Me.BrowseBtn.UseActiveAndHoverImages = False
        Me.BrowseBtn.UseVisualStyleBackColor = False
        '
        'InstallButton
        '
        Me.InstallButton.ActiveImage = Nothing
        Me.InstallButton.BackColor = System.Drawing.Color.ForestGreen
        Me.InstallButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.InstallButton.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InstallButton.ForeColor = System.Drawing.Color.White
        Me.InstallButton.HoverColor = System.Drawing.Color.SkyBlue
        Me.InstallButton.HoverImage = Nothing
        Me.InstallButton.Location = New System.Drawing.Point(293, 365)
        Me.InstallButton.Name = "InstallButton"
        Me.InstallButton.Size = New System.Drawing.Size(122, 30)
        Me.InstallButton.TabIndex = 1
        Me.InstallButton.Text = "I accept, install"
        Me.InstallButton.UseActiveAndHoverImages = False
        Me.InstallButton.UseVisualStyleBackColor = False
        '
        'CancelBtn
        '
        Me.CancelBtn.ActiveImage = Nothing
        Me.CancelBtn.BackColor = System.Drawing.Color.Red
        Me.CancelBtn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CancelBtn.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelBtn.ForeColor = System.Drawing.Color.White
        Me.CancelBtn.HoverColor = System.Drawing.Color.SkyBlue
        Me.CancelBtn.HoverImage = Nothing
        Me.CancelBtn.Location = New System.Drawing.Point(421, 365)
        Me.CancelBtn.Name = "CancelBtn"
        Me.CancelBtn.Size = New System.Drawing.Size(100, 30)
        Me.CancelBtn.TabIndex = 0
        Me.CancelBtn.Text = "Cancel"
        Me.CancelBtn.UseActiveAndHoverImages = False
        Me.CancelBtn.UseVisualStyleBackColor = False
        '
        'FolderBrowserDialog
        '
        Me.FolderBrowserDialog.Description = "Seleccione la carpeta donde desea instalar el programa."
        Me.FolderBrowserDialog.RootFolder = System.Environment.SpecialFolder.MyComputer
        '
        'SetupDataCollect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(534, 411)
        Me.Controls.Add(Me.AboutBtn)
        Me.Controls.Add(Me.BrowseBtn)
        Me.Controls.Add(Me.InstallOnBox)
        Me.Controls.Add(Me.InstallOnLbl)
        Me.Controls.Add(Me.License)
        Me.Controls.Add(Me.AppInfoDesc)
        Me.Controls.Add(Me.AppInstallationTitle)
        Me.Controls.Add(Me.InstallButton)
        Me.Controls.Add(Me.CancelBtn)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SetupDataCollect"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Application setup - LORREVEX Installer R1"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CancelBtn As MetroButton
    Friend WithEvents InstallButton As MetroButton
    Friend WithEvents AppInstallationTitle As System.Windows.Forms.Label
    Friend WithEvents AppInfoDesc As System.Windows.Forms.Label
    Friend WithEvents License As System.Windows.Forms.RichTextBox
    Friend WithEvents InstallOnLbl As System.Windows.Forms.Label
    Friend WithEvents InstallOnBox As System.Windows.Forms.TextBox
    Friend WithEvents BrowseBtn As MetroButton
    Friend WithEvents AboutBtn As MetroButton
    Friend WithEvents FolderBrowserDialog As System.Windows.Forms.FolderBrowserDialog

End Class
End Namespace
