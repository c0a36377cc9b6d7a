<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Generator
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
        Me.components = New System.ComponentModel.Container()
        Me.TBGenerator = New System.Windows.Forms.TextBox()
        Me.LabProgress = New System.Windows.Forms.Label()
        Me.Generate_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.ProgressTimer = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'TBGenerator
        '
        Me.TBGenerator.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TBGenerator.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TBGenerator.Location = New System.Drawing.Point(20, 16)
        Me.TBGenerator.Multiline = True
        Me.TBGenerator.Name = "TBGenerator"
        Me.TBGenerator.ReadOnly = True
        Me.TBGenerator.Size = New System.Drawing.Size(300, 90)
        Me.TBGenerator.TabIndex = 0
        Me.TBGenerator.TabStop = False
        Me.TBGenerator.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabProgress
        '
        Me.LabProgress.Location = New System.Drawing.Point(20, 110)
        Me.LabProgress.Name = "LabProgress"
        Me.LabProgress.Size = New System.Drawing.Size(300, 20)
        Me.LabProgress.TabIndex = 1
        Me.LabProgress.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Generate_Button
        '
        Me.Generate_Button.Location = New System.Drawing.Point(86, 138)
        Me.Generate_Button.Name = "Generate_Button"
        Me.Generate_Button.Size = New System.Drawing.Size(77, 27)
        Me.Generate_Button.TabIndex = 2
        Me.Generate_Button.Text = "Generate"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Location = New System.Drawing.Point(177, 138)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(77, 27)
        Me.Cancel_Button.TabIndex = 3
        Me.Cancel_Button.Text = "Cancel"
        '
        'ProgressTimer
        '
        Me.ProgressTimer.Interval = 500
        '
        'Generator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ClientSize = New System.Drawing.Size(340, 192)
        Me.ControlBox = False
        Me.Controls.Add(Me.TBGenerator)
        Me.Controls.Add(Me.LabProgress)
        Me.Controls.Add(Me.Generate_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Generator"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Generate Playlist"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TBGenerator As System.Windows.Forms.TextBox
    Friend WithEvents LabProgress As System.Windows.Forms.Label
    Friend WithEvents Generate_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents ProgressTimer As System.Windows.Forms.Timer
End Class
