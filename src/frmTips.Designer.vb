<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTips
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
        Me.lblTip = New System.Windows.Forms.Label()
        Me.chkNonMostrare = New System.Windows.Forms.CheckBox()
        Me.btnChiudi = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblTip
        '
        Me.lblTip.BackColor = System.Drawing.Color.White
        Me.lblTip.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTip.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTip.Location = New System.Drawing.Point(12, 12)
        Me.lblTip.Name = "lblTip"
        Me.lblTip.Padding = New System.Windows.Forms.Padding(6)
        Me.lblTip.Size = New System.Drawing.Size(360, 120)
        Me.lblTip.TabIndex = 0
        '
        'chkNonMostrare
        '
        Me.chkNonMostrare.AutoSize = True
        Me.chkNonMostrare.Location = New System.Drawing.Point(12, 145)
        Me.chkNonMostrare.Name = "chkNonMostrare"
        Me.chkNonMostrare.Size = New System.Drawing.Size(15, 14)
        Me.chkNonMostrare.TabIndex = 1
        Me.chkNonMostrare.UseVisualStyleBackColor = True
        '
        'btnChiudi
        '
        Me.btnChiudi.Location = New System.Drawing.Point(297, 140)
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Size = New System.Drawing.Size(75, 23)
        Me.btnChiudi.TabIndex = 2
        Me.btnChiudi.UseVisualStyleBackColor = True
        '
        'frmTips
        '
        Me.AcceptButton = Me.btnChiudi
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(384, 175)
        Me.Controls.Add(Me.btnChiudi)
        Me.Controls.Add(Me.chkNonMostrare)
        Me.Controls.Add(Me.lblTip)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTips"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tips"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTip As System.Windows.Forms.Label
    Friend WithEvents chkNonMostrare As System.Windows.Forms.CheckBox
    Friend WithEvents btnChiudi As System.Windows.Forms.Button
End Class
