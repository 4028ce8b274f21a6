<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmChartPase
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmChartPase))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ZedGraphPhaseS = New ZedGraph.ZedGraphControl()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ZedGraphPhaseS)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(792, 573)
        Me.Panel1.TabIndex = 0
        '
        'ZedGraphPhaseS
        '
        Me.ZedGraphPhaseS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ZedGraphPhaseS.Location = New System.Drawing.Point(0, 0)
        Me.ZedGraphPhaseS.Name = "ZedGraphPhaseS"
        Me.ZedGraphPhaseS.ScrollGrace = 0R
        Me.ZedGraphPhaseS.ScrollMaxX = 0R
        Me.ZedGraphPhaseS.ScrollMaxY = 0R
        Me.ZedGraphPhaseS.ScrollMaxY2 = 0R
        Me.ZedGraphPhaseS.ScrollMinX = 0R
        Me.ZedGraphPhaseS.ScrollMinY = 0R
        Me.ZedGraphPhaseS.ScrollMinY2 = 0R
        Me.ZedGraphPhaseS.Size = New System.Drawing.Size(792, 573)
        Me.ZedGraphPhaseS.TabIndex = 0
        '
        'FrmChartPase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 573)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmChartPase"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "FrmChartPase"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ZedGraphPhaseS As ZedGraph.ZedGraphControl
End Class
