<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class indir
    Inherits System.Windows.Forms.Form

    'Form, bileşen listesini temizlemek için dispose yöntemini geçersiz kılıyor.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows Form Tasarımcısı gerekli
    Private components As System.ComponentModel.IContainer

    'NOT: Aşağıdaki yordam Windows Form Tasarımcısı için gereklidir.
    'Windows Form Tasarımcısı kullanılarak değiştirilebilir.  
    'Kod düzenleyici kullanılarak değiştirmeyin.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(indir))
        Me.txt_adres = New System.Windows.Forms.TextBox
        Me.lbl_adres = New System.Windows.Forms.Label
        Me.kaydet = New System.Windows.Forms.SaveFileDialog
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.lbl_durum = New System.Windows.Forms.Label
        Me.btn_kaydet = New System.Windows.Forms.Button
        Me.btn_kapat = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'txt_adres
        '
        Me.txt_adres.Location = New System.Drawing.Point(16, 35)
        Me.txt_adres.Name = "txt_adres"
        Me.txt_adres.Size = New System.Drawing.Size(482, 20)
        Me.txt_adres.TabIndex = 3
        '
        'lbl_adres
        '
        Me.lbl_adres.AutoSize = True
        Me.lbl_adres.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lbl_adres.Location = New System.Drawing.Point(12, 12)
        Me.lbl_adres.Name = "lbl_adres"
        Me.lbl_adres.Size = New System.Drawing.Size(43, 18)
        Me.lbl_adres.TabIndex = 4
        Me.lbl_adres.Text = "Adres"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(16, 69)
        Me.ProgressBar1.Margin = New System.Windows.Forms.Padding(0)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(482, 23)
        Me.ProgressBar1.Step = 1
        Me.ProgressBar1.TabIndex = 19
        '
        'lbl_durum
        '
        Me.lbl_durum.AutoSize = True
        Me.lbl_durum.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lbl_durum.Location = New System.Drawing.Point(13, 98)
        Me.lbl_durum.Name = "lbl_durum"
        Me.lbl_durum.Size = New System.Drawing.Size(0, 18)
        Me.lbl_durum.TabIndex = 20
        '
        'btn_kaydet
        '
        Me.btn_kaydet.BackgroundImage = My.Resources.Resources.btn_arka
        Me.btn_kaydet.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btn_kaydet.ForeColor = System.Drawing.Color.White
        Me.btn_kaydet.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_kaydet.Location = New System.Drawing.Point(16, 118)
        Me.btn_kaydet.Margin = New System.Windows.Forms.Padding(0)
        Me.btn_kaydet.Name = "btn_kaydet"
        Me.btn_kaydet.Size = New System.Drawing.Size(120, 47)
        Me.btn_kaydet.TabIndex = 18
        Me.btn_kaydet.Text = "Kaydet"
        Me.btn_kaydet.UseVisualStyleBackColor = True
        '
        'btn_kapat
        '
        Me.btn_kapat.BackgroundImage = My.Resources.Resources.btn_arka
        Me.btn_kapat.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btn_kapat.ForeColor = System.Drawing.Color.White
        Me.btn_kapat.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_kapat.Location = New System.Drawing.Point(196, 118)
        Me.btn_kapat.Margin = New System.Windows.Forms.Padding(0)
        Me.btn_kapat.Name = "btn_kapat"
        Me.btn_kapat.Size = New System.Drawing.Size(120, 47)
        Me.btn_kapat.TabIndex = 17
        Me.btn_kapat.Text = "Kapat"
        Me.btn_kapat.UseVisualStyleBackColor = True
        '
        'indir
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(517, 182)
        Me.Controls.Add(Me.lbl_durum)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.btn_kaydet)
        Me.Controls.Add(Me.btn_kapat)
        Me.Controls.Add(Me.lbl_adres)
        Me.Controls.Add(Me.txt_adres)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "indir"
        Me.Text = "indir"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txt_adres As System.Windows.Forms.TextBox
    Friend WithEvents lbl_adres As System.Windows.Forms.Label
    Friend WithEvents btn_kapat As System.Windows.Forms.Button
    Friend WithEvents btn_kaydet As System.Windows.Forms.Button
    Friend WithEvents kaydet As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents lbl_durum As System.Windows.Forms.Label
End Class
