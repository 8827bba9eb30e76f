<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.lbl_baslik = New System.Windows.Forms.Label
        Me.flvac = New System.Windows.Forms.OpenFileDialog
        Me.wb_reklam = New System.Windows.Forms.WebBrowser
        Me.btn_kapat = New System.Windows.Forms.Button
        Me.btn_hakkinda = New System.Windows.Forms.Button
        Me.btn_diller = New System.Windows.Forms.Button
        Me.btn_indir = New System.Windows.Forms.Button
        Me.btn_play = New System.Windows.Forms.Button
        Me.resim_kapa = New System.Windows.Forms.PictureBox
        Me.resim_tepearka = New System.Windows.Forms.PictureBox
        Me.AxShockwaveFlash1 = New AxShockwaveFlashObjects.AxShockwaveFlash
        CType(Me.resim_kapa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.resim_tepearka, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxShockwaveFlash1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_baslik
        '
        resources.ApplyResources(Me.lbl_baslik, "lbl_baslik")
        Me.lbl_baslik.BackColor = System.Drawing.Color.Transparent
        Me.lbl_baslik.Name = "lbl_baslik"
        '
        'flvac
        '
        Me.flvac.Multiselect = True
        '
        'wb_reklam
        '
        Me.wb_reklam.CausesValidation = False
        Me.wb_reklam.IsWebBrowserContextMenuEnabled = False
        resources.ApplyResources(Me.wb_reklam, "wb_reklam")
        Me.wb_reklam.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wb_reklam.Name = "wb_reklam"
        Me.wb_reklam.ScrollBarsEnabled = False
        Me.wb_reklam.WebBrowserShortcutsEnabled = False
        '
        'btn_kapat
        '
        Me.btn_kapat.BackgroundImage = My.Resources.Resources.btn_arka
        resources.ApplyResources(Me.btn_kapat, "btn_kapat")
        Me.btn_kapat.ForeColor = System.Drawing.Color.White
        Me.btn_kapat.Name = "btn_kapat"
        Me.btn_kapat.UseVisualStyleBackColor = True
        '
        'btn_hakkinda
        '
        Me.btn_hakkinda.BackgroundImage = My.Resources.Resources.btn_arka
        resources.ApplyResources(Me.btn_hakkinda, "btn_hakkinda")
        Me.btn_hakkinda.ForeColor = System.Drawing.Color.White
        Me.btn_hakkinda.Name = "btn_hakkinda"
        Me.btn_hakkinda.UseVisualStyleBackColor = True
        '
        'btn_diller
        '
        Me.btn_diller.BackgroundImage = My.Resources.Resources.btn_arka
        resources.ApplyResources(Me.btn_diller, "btn_diller")
        Me.btn_diller.ForeColor = System.Drawing.Color.White
        Me.btn_diller.Name = "btn_diller"
        Me.btn_diller.UseVisualStyleBackColor = True
        '
        'btn_indir
        '
        Me.btn_indir.BackgroundImage = My.Resources.Resources.btn_arka
        resources.ApplyResources(Me.btn_indir, "btn_indir")
        Me.btn_indir.ForeColor = System.Drawing.Color.White
        Me.btn_indir.Name = "btn_indir"
        Me.btn_indir.UseVisualStyleBackColor = True
        '
        'btn_play
        '
        Me.btn_play.BackgroundImage = My.Resources.Resources.btn_arka
        resources.ApplyResources(Me.btn_play, "btn_play")
        Me.btn_play.ForeColor = System.Drawing.Color.White
        Me.btn_play.Name = "btn_play"
        Me.btn_play.UseVisualStyleBackColor = True
        '
        'resim_kapa
        '
        Me.resim_kapa.Image = My.Resources.Resources.kapat
        resources.ApplyResources(Me.resim_kapa, "resim_kapa")
        Me.resim_kapa.InitialImage = My.Resources.Resources.kapat
        Me.resim_kapa.Name = "resim_kapa"
        Me.resim_kapa.TabStop = False
        '
        'resim_tepearka
        '
        Me.resim_tepearka.BackgroundImage = My.Resources.Resources.tepe_arka
        resources.ApplyResources(Me.resim_tepearka, "resim_tepearka")
        Me.resim_tepearka.InitialImage = My.Resources.Resources.tepe_arka
        Me.resim_tepearka.Name = "resim_tepearka"
        Me.resim_tepearka.TabStop = False
        '
        'AxShockwaveFlash1
        '
        resources.ApplyResources(Me.AxShockwaveFlash1, "AxShockwaveFlash1")
        Me.AxShockwaveFlash1.Name = "AxShockwaveFlash1"
        Me.AxShockwaveFlash1.OcxState = CType(resources.GetObject("AxShockwaveFlash1.OcxState"), System.Windows.Forms.AxHost.State)
        '
        'Form1
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.Controls.Add(Me.AxShockwaveFlash1)
        Me.Controls.Add(Me.btn_kapat)
        Me.Controls.Add(Me.btn_hakkinda)
        Me.Controls.Add(Me.btn_diller)
        Me.Controls.Add(Me.btn_indir)
        Me.Controls.Add(Me.wb_reklam)
        Me.Controls.Add(Me.btn_play)
        Me.Controls.Add(Me.lbl_baslik)
        Me.Controls.Add(Me.resim_kapa)
        Me.Controls.Add(Me.resim_tepearka)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Form1"
        CType(Me.resim_kapa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.resim_tepearka, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxShockwaveFlash1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents resim_tepearka As System.Windows.Forms.PictureBox
    Friend WithEvents resim_kapa As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_baslik As System.Windows.Forms.Label
    Friend WithEvents btn_play As System.Windows.Forms.Button
    Friend WithEvents flvac As System.Windows.Forms.OpenFileDialog
    Friend WithEvents wb_reklam As System.Windows.Forms.WebBrowser
    Friend WithEvents btn_indir As System.Windows.Forms.Button
    Friend WithEvents btn_diller As System.Windows.Forms.Button
    Friend WithEvents btn_hakkinda As System.Windows.Forms.Button
    Friend WithEvents btn_kapat As System.Windows.Forms.Button
    Friend WithEvents AxShockwaveFlash1 As AxShockwaveFlashObjects.AxShockwaveFlash

End Class
