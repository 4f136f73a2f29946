<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LevelPropertiesForm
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
        Me.TimeLabel = New System.Windows.Forms.Label
        Me.TimeBox = New System.Windows.Forms.NumericUpDown
        Me.ThemeLabel = New System.Windows.Forms.Label
        Me.ThemeBox = New System.Windows.Forms.TextBox
        Me.WidthLabel = New System.Windows.Forms.Label
        Me.WidthBox = New System.Windows.Forms.NumericUpDown
        Me.HeightLabel = New System.Windows.Forms.Label
        Me.HeightBox = New System.Windows.Forms.NumericUpDown
        Me.OKButton = New System.Windows.Forms.Button
        Me.CancelDialogButton = New System.Windows.Forms.Button
        CType(Me.TimeBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WidthBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HeightBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TimeLabel
        '
        Me.TimeLabel.Location = New System.Drawing.Point(12, 14)
        Me.TimeLabel.Size = New System.Drawing.Size(80, 20)
        Me.TimeLabel.Text = "Time:"
        '
        'TimeBox
        '
        Me.TimeBox.Location = New System.Drawing.Point(100, 12)
        Me.TimeBox.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.TimeBox.Name = "TimeBox"
        Me.TimeBox.Size = New System.Drawing.Size(160, 20)
        '
        'ThemeLabel
        '
        Me.ThemeLabel.Location = New System.Drawing.Point(12, 42)
        Me.ThemeLabel.Size = New System.Drawing.Size(80, 20)
        Me.ThemeLabel.Text = "Theme:"
        '
        'ThemeBox
        '
        Me.ThemeBox.Location = New System.Drawing.Point(100, 40)
        Me.ThemeBox.Name = "ThemeBox"
        Me.ThemeBox.Size = New System.Drawing.Size(160, 20)
        '
        'WidthLabel
        '
        Me.WidthLabel.Location = New System.Drawing.Point(12, 70)
        Me.WidthLabel.Size = New System.Drawing.Size(80, 20)
        Me.WidthLabel.Text = "Width:"
        '
        'WidthBox
        '
        Me.WidthBox.Location = New System.Drawing.Point(100, 68)
        Me.WidthBox.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.WidthBox.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.WidthBox.Name = "WidthBox"
        Me.WidthBox.Size = New System.Drawing.Size(160, 20)
        '
        'HeightLabel
        '
        Me.HeightLabel.Location = New System.Drawing.Point(12, 98)
        Me.HeightLabel.Size = New System.Drawing.Size(80, 20)
        Me.HeightLabel.Text = "Height:"
        '
        'HeightBox
        '
        Me.HeightBox.Location = New System.Drawing.Point(100, 96)
        Me.HeightBox.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.HeightBox.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.HeightBox.Name = "HeightBox"
        Me.HeightBox.Size = New System.Drawing.Size(160, 20)
        '
        'OKButton
        '
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OKButton.Location = New System.Drawing.Point(104, 132)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(75, 23)
        Me.OKButton.Text = "OK"
        '
        'CancelDialogButton
        '
        Me.CancelDialogButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelDialogButton.Location = New System.Drawing.Point(185, 132)
        Me.CancelDialogButton.Name = "CancelDialogButton"
        Me.CancelDialogButton.Size = New System.Drawing.Size(75, 23)
        Me.CancelDialogButton.Text = "Cancel"
        '
        'LevelPropertiesForm
        '
        Me.AcceptButton = Me.OKButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CancelDialogButton
        Me.ClientSize = New System.Drawing.Size(272, 167)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.TimeLabel, Me.TimeBox, Me.ThemeLabel, Me.ThemeBox, Me.WidthLabel, Me.WidthBox, Me.HeightLabel, Me.HeightBox, Me.OKButton, Me.CancelDialogButton})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LevelPropertiesForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Level Properties"
        CType(Me.TimeBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WidthBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HeightBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TimeLabel As System.Windows.Forms.Label
    Friend WithEvents TimeBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents ThemeLabel As System.Windows.Forms.Label
    Friend WithEvents ThemeBox As System.Windows.Forms.TextBox
    Friend WithEvents WidthLabel As System.Windows.Forms.Label
    Friend WithEvents WidthBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents HeightLabel As System.Windows.Forms.Label
    Friend WithEvents HeightBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents CancelDialogButton As System.Windows.Forms.Button

End Class
