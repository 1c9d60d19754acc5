<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFlash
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

    'NOTE: the following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblNhan = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblNhan
        '
        Me.lblNhan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNhan.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.lblNhan.Location = New System.Drawing.Point(0, 0)
        Me.lblNhan.Name = "lblNhan"
        Me.lblNhan.Size = New System.Drawing.Size(300, 70)
        Me.lblNhan.TabIndex = 0
        Me.lblNhan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmFlash
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(300, 70)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblNhan)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmFlash"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblNhan As System.Windows.Forms.Label
End Class
