<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.EditorPanel = New System.Windows.Forms.Panel
        Me.LevelEditor = New DoulberEditor.LevelEditControl
        Me.EditorPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'EditorPanel
        '
        Me.EditorPanel.AutoScroll = True
        Me.EditorPanel.Controls.Add(Me.LevelEditor)
        Me.EditorPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EditorPanel.Name = "EditorPanel"
        '
        'LevelEditor
        '
        Me.LevelEditor.Location = New System.Drawing.Point(0, 0)
        Me.LevelEditor.Name = "LevelEditor"
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 700)
        Me.Controls.Add(Me.EditorPanel)
        Me.Name = "MainForm"
        Me.Text = "DoulberEditor"
        Me.EditorPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents EditorPanel As System.Windows.Forms.Panel
    Friend WithEvents LevelEditor As DoulberEditor.LevelEditControl

End Class
