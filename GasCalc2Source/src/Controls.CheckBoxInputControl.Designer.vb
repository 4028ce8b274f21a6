<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CheckBoxInputControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cbName = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'cbName
        '
        Me.cbName.AutoSize = True
        Me.cbName.Checked = True
        Me.cbName.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbName.Dock = System.Windows.Forms.DockStyle.Top
        Me.cbName.Location = New System.Drawing.Point(0, 0)
        Me.cbName.Name = "cbName"
        Me.cbName.Size = New System.Drawing.Size(150, 17)
        Me.cbName.TabIndex = 0
        Me.cbName.Text = "Name"
        Me.cbName.UseVisualStyleBackColor = True
        '
        'CheckBoxInputControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cbName)
        Me.Name = "CheckBoxInputControl"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbName As System.Windows.Forms.CheckBox

End Class
