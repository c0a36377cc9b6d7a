<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Working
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
        Me.TBWorking = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'TBWorking
        '
        Me.TBWorking.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TBWorking.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TBWorking.Location = New System.Drawing.Point(29, 12)
        Me.TBWorking.Multiline = True
        Me.TBWorking.Name = "TBWorking"
        Me.TBWorking.ReadOnly = True
        Me.TBWorking.Size = New System.Drawing.Size(185, 85)
        Me.TBWorking.TabIndex = 0
        Me.TBWorking.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Working
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ClientSize = New System.Drawing.Size(238, 109)
        Me.ControlBox = False
        Me.Controls.Add(Me.TBWorking)
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Working"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TBWorking As System.Windows.Forms.TextBox
End Class
