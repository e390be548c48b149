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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.btnClose = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ofd = New System.Windows.Forms.OpenFileDialog()
        Me.wcNews = New Awesomium.Windows.Forms.WebControl(Me.components)
        Me.TransparentControl1 = New PlayGTA5.TransparentControl()
        Me.lblVer = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.togMods = New PlayGTA5.FlatToggle()
        Me.btnPlaySC = New PlayGTA5.FlatButton()
        Me.FlatContextMenuStrip1 = New PlayGTA5.FlatContextMenuStrip()
        Me.ResetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnPlaySteam = New PlayGTA5.FlatButton()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TransparentControl1.SuspendLayout()
        Me.FlatContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Black
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(885, 79)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.DarkOrange
        Me.PictureBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PictureBox2.Location = New System.Drawing.Point(0, 79)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(885, 5)
        Me.PictureBox2.TabIndex = 1
        Me.PictureBox2.TabStop = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Black
        Me.btnClose.BackgroundImage = My.Resources.Resources.close
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnClose.Location = New System.Drawing.Point(847, 4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(34, 33)
        Me.btnClose.TabIndex = 3
        Me.btnClose.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.Black
        Me.PictureBox4.BackgroundImage = My.Resources.Resources.sc_logo
        Me.PictureBox4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox4.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(221, 79)
        Me.PictureBox4.TabIndex = 4
        Me.PictureBox4.TabStop = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'ofd
        '
        Me.ofd.FileName = "PlayGTAV.exe"
        Me.ofd.Filter = "EXE file|*.exe"
        Me.ofd.Title = "Browse..."
        '
        'wcNews
        '
        Me.wcNews.Location = New System.Drawing.Point(6, 86)
        Me.wcNews.Size = New System.Drawing.Size(352, 373)
        Me.wcNews.TabIndex = 0
        '
        'TransparentControl1
        '
        Me.TransparentControl1.Controls.Add(Me.lblVer)
        Me.TransparentControl1.Controls.Add(Me.Label1)
        Me.TransparentControl1.Controls.Add(Me.togMods)
        Me.TransparentControl1.Controls.Add(Me.btnPlaySC)
        Me.TransparentControl1.Controls.Add(Me.btnPlaySteam)
        Me.TransparentControl1.Location = New System.Drawing.Point(0, 585)
        Me.TransparentControl1.MinimumSize = New System.Drawing.Size(100, 75)
        Me.TransparentControl1.Name = "TransparentControl1"
        Me.TransparentControl1.Opacity = 0.8R
        Me.TransparentControl1.Size = New System.Drawing.Size(885, 75)
        Me.TransparentControl1.TabIndex = 2
        Me.TransparentControl1.Text = "TransparentControl1"
        Me.TransparentControl1.Transparent = True
        Me.TransparentControl1.TransparentColor = System.Drawing.Color.White
        '
        'lblVer
        '
        Me.lblVer.AutoSize = True
        Me.lblVer.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblVer.Location = New System.Drawing.Point(3, 54)
        Me.lblVer.Name = "lblVer"
        Me.lblVer.Size = New System.Drawing.Size(23, 15)
        Me.lblVer.TabIndex = 7
        Me.lblVer.Text = "ver"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Label1.Location = New System.Drawing.Point(387, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 21)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Mods:"
        '
        'togMods
        '
        Me.togMods.BackColor = System.Drawing.Color.Transparent
        Me.togMods.Checked = False
        Me.togMods.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.togMods.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.togMods.Location = New System.Drawing.Point(445, 27)
        Me.togMods.Name = "togMods"
        Me.togMods.Options = PlayGTA5.FlatToggle._Options.Style3
        Me.togMods.Size = New System.Drawing.Size(76, 33)
        Me.togMods.TabIndex = 5
        Me.togMods.Text = "FlatToggle1"
        '
        'btnPlaySC
        '
        Me.btnPlaySC.BackColor = System.Drawing.Color.Transparent
        Me.btnPlaySC.BaseColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnPlaySC.ContextMenuStrip = Me.FlatContextMenuStrip1
        Me.btnPlaySC.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.btnPlaySC.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnPlaySC.Location = New System.Drawing.Point(703, 24)
        Me.btnPlaySC.Name = "btnPlaySC"
        Me.btnPlaySC.Rounded = True
        Me.btnPlaySC.Size = New System.Drawing.Size(170, 39)
        Me.btnPlaySC.TabIndex = 1
        Me.btnPlaySC.Text = "Play GTAV (RGSC)"
        Me.btnPlaySC.TextColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        '
        'FlatContextMenuStrip1
        '
        Me.FlatContextMenuStrip1.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.FlatContextMenuStrip1.ForeColor = System.Drawing.Color.White
        Me.FlatContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ResetToolStripMenuItem})
        Me.FlatContextMenuStrip1.Name = "FlatContextMenuStrip1"
        Me.FlatContextMenuStrip1.ShowImageMargin = False
        Me.FlatContextMenuStrip1.Size = New System.Drawing.Size(78, 26)
        '
        'ResetToolStripMenuItem
        '
        Me.ResetToolStripMenuItem.Name = "ResetToolStripMenuItem"
        Me.ResetToolStripMenuItem.Size = New System.Drawing.Size(77, 22)
        Me.ResetToolStripMenuItem.Text = "Reset"
        '
        'btnPlaySteam
        '
        Me.btnPlaySteam.BackColor = System.Drawing.Color.Transparent
        Me.btnPlaySteam.BaseColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnPlaySteam.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.btnPlaySteam.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnPlaySteam.Location = New System.Drawing.Point(527, 24)
        Me.btnPlaySteam.Name = "btnPlaySteam"
        Me.btnPlaySteam.Rounded = True
        Me.btnPlaySteam.Size = New System.Drawing.Size(170, 39)
        Me.btnPlaySteam.TabIndex = 0
        Me.btnPlaySteam.Text = "Play GTAV (Steam)"
        Me.btnPlaySteam.TextColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.BackgroundImage = My.Resources.Resources.v_igg2_1024x768
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(885, 660)
        Me.Controls.Add(Me.wcNews)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.TransparentControl1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Grand Theft Auto V"
        Me.TransparencyKey = System.Drawing.Color.DimGray
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TransparentControl1.ResumeLayout(False)
        Me.TransparentControl1.PerformLayout()
        Me.FlatContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents TransparentControl1 As PlayGTA5.TransparentControl
    Friend WithEvents btnClose As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents btnPlaySC As PlayGTA5.FlatButton
    Friend WithEvents btnPlaySteam As PlayGTA5.FlatButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents togMods As PlayGTA5.FlatToggle
    Private WithEvents wcNews As Awesomium.Windows.Forms.WebControl
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ofd As System.Windows.Forms.OpenFileDialog
    Friend WithEvents FlatContextMenuStrip1 As PlayGTA5.FlatContextMenuStrip
    Friend WithEvents ResetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblVer As System.Windows.Forms.Label

End Class
