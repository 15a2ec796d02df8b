Namespace IxnoRia
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InstallProgress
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
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.ProgBarFore = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.ProgBarBack = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.CancelBtn = New IxnoRia.MetroButton()
        Me.SuspendLayout()
        '
        'AppInstallationTitle
        '
        Me.AppInstallationTitle.AutoSize = True
        Me.AppInstallationTitle.Font = New System.Drawing.Font("Segoe UI", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AppInstallationTitle.Location = New System.Drawing.Point(12, 9)
        Me.AppInstallationTitle.Name = "AppInstallationTitle"
        Me.AppInstallationTitle.Size = New System.Drawing.Size(199, 45)
        Me.AppInstallationTitle.TabIndex = 3
        Me.AppInstallationTitle.Text = "please wait..."
        '
        'AppInfoDesc
        '
        Me.AppInfoDesc.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AppInfoDesc.Location = New System.Drawing.Point(16, 67)
        Me.AppInfoDesc.Name = "AppInfoDesc"
        Me.AppInfoDesc.Size = New System.Drawing.Size(489, 49)
        Me.AppInfoDesc.TabIndex = 4
        Me.AppInfoDesc.Text = "That's all we need right now. Please stand by while the application installs on y" & _
    "our computer."
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.ProgBarFore, Me.ProgBarBack})
        Me.ShapeContainer1.Size = New System.Drawing.Size(504, 211)
        Me.ShapeContainer1.TabIndex = 5
        Me.ShapeContainer1.TabStop = False
        '
        'ProgBarFore
        '
        Me.ProgBarFore.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ProgBarFore.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.ProgBarFore.BorderColor = System.Drawing.Color.Transparent
        Me.ProgBarFore.Location = New System.Drawing.Point(23, 131)
        Me.ProgBarFore.Name = "ProgBarFore"
        Me.ProgBarFore.Size = New System.Drawing.Size(1, 24)
        '
        'ProgBarBack
        '
        Me.ProgBarBack.Location = New System.Drawing.Point(21, 130)
        Me.ProgBarBack.Name = "ProgBarBack"
        Me.ProgBarBack.Size = New System.Drawing.Size(453, 25)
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
        Me.CancelBtn.Location = New System.Drawing.Point(381, 167)
        Me.CancelBtn.Name = "CancelBtn"
        Me.CancelBtn.Size = New System.Drawing.Size(100, 30)
        Me.CancelBtn.TabIndex = 6
        Me.CancelBtn.Text = "Cancel"
        Me.CancelBtn.UseActiveAndHoverImages = False
        Me.CancelBtn.UseVisualStyleBackColor = False
        '
        'InstallProgress
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(11.0!, 25.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(504, 211)
        Me.ControlBox = False
        Me.Controls.Add(Me.CancelBtn)
        Me.Controls.Add(Me.AppInfoDesc)
        Me.Controls.Add(Me.AppInstallationTitle)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(6)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "InstallProgress"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Setup progress"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents AppInstallationTitle As System.Windows.Forms.Label
    Friend WithEvents AppInfoDesc As System.Windows.Forms.Label
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents ProgBarBack As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents ProgBarFore As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents CancelBtn As IxnoRia.MetroButton
End Class
End Namespace
