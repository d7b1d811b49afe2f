<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.lblServicePack = New System.Windows.Forms.Label()
        Me.lblOS = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblServicePack
        '
        Me.lblServicePack.AutoSize = True
        Me.lblServicePack.Location = New System.Drawing.Point(12, 34)
        Me.lblServicePack.Name = "lblServicePack"
        Me.lblServicePack.Size = New System.Drawing.Size(21, 13)
        Me.lblServicePack.TabIndex = 0
        Me.lblServicePack.Text = "SP"
        '
        'lblOS
        '
        Me.lblOS.AutoSize = True
        Me.lblOS.Location = New System.Drawing.Point(12, 9)
        Me.lblOS.Name = "lblOS"
        Me.lblOS.Size = New System.Drawing.Size(22, 13)
        Me.lblOS.TabIndex = 1
        Me.lblOS.Text = "OS"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(265, 58)
        Me.Controls.Add(Me.lblOS)
        Me.Controls.Add(Me.lblServicePack)
        Me.Name = "Form1"
        Me.Text = "Bepaal Windows versie"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblServicePack As System.Windows.Forms.Label
    Friend WithEvents lblOS As System.Windows.Forms.Label

End Class
