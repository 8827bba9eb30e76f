<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class hakkinda
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(hakkinda))
        Me.btn_kapat = New System.Windows.Forms.Button()
        Me.lbl_hakkinda = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btn_kapat
        '
        Me.btn_kapat.BackgroundImage = My.Resources.Resources.btn_arka
        Me.btn_kapat.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btn_kapat.ForeColor = System.Drawing.Color.White
        Me.btn_kapat.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_kapat.Location = New System.Drawing.Point(204, 283)
        Me.btn_kapat.Margin = New System.Windows.Forms.Padding(0)
        Me.btn_kapat.Name = "btn_kapat"
        Me.btn_kapat.Size = New System.Drawing.Size(120, 47)
        Me.btn_kapat.TabIndex = 16
        Me.btn_kapat.Text = "Kapat"
        Me.btn_kapat.UseVisualStyleBackColor = True
        '
        'lbl_hakkinda
        '
        Me.lbl_hakkinda.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lbl_hakkinda.Location = New System.Drawing.Point(25, 19)
        Me.lbl_hakkinda.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl_hakkinda.Name = "lbl_hakkinda"
        Me.lbl_hakkinda.Size = New System.Drawing.Size(500, 245)
        Me.lbl_hakkinda.TabIndex = 17
        '
        'hakkinda
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(550, 339)
        Me.Controls.Add(Me.lbl_hakkinda)
        Me.Controls.Add(Me.btn_kapat)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "hakkinda"
        Me.Text = "hakkinda"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_kapat As System.Windows.Forms.Button
    Friend WithEvents lbl_hakkinda As System.Windows.Forms.Label
End Class
