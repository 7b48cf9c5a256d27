<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtFilePath = New System.Windows.Forms.TextBox()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.dgvData = New System.Windows.Forms.DataGridView()
        Me.btnLoad = New System.Windows.Forms.Button()
        Me.dtpTanggalDari = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Lstatus = New System.Windows.Forms.Label()
        Me.pbLoading2 = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.BTServer = New System.Windows.Forms.Button()
        Me.TBServer = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.BTHAutorun = New System.Windows.Forms.Button()
        Me.BTAutorun = New System.Windows.Forms.Button()
        Me.pbLoading = New System.Windows.Forms.PictureBox()
        Me.Ljam = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CBtarikauto = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TbInterval = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.sore = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.pagi = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lastTarik = New System.Windows.Forms.Label()
        Me.Ljamd = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnjadwal = New System.Windows.Forms.Button()
        Me.sore1 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pagi1 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.menuShow = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Label13 = New System.Windows.Forms.Label()
        Me.dtpTanggalKe = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lEtime = New System.Windows.Forms.Label()
        Me.lEdate = New System.Windows.Forms.Label()
        Me.lEtag = New System.Windows.Forms.Label()
        Me.lTotalq = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TbPortTarik = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.BtPortTarik = New System.Windows.Forms.Button()
        CType(Me.dgvData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbLoading2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.pbLoading, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(23, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Pilih File MDB:"
        '
        'txtFilePath
        '
        Me.txtFilePath.Location = New System.Drawing.Point(122, 15)
        Me.txtFilePath.Name = "txtFilePath"
        Me.txtFilePath.Size = New System.Drawing.Size(200, 22)
        Me.txtFilePath.TabIndex = 1
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(333, 14)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(75, 23)
        Me.btnBrowse.TabIndex = 2
        Me.btnBrowse.Text = "Browse"
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'dgvData
        '
        Me.dgvData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvData.Location = New System.Drawing.Point(0, 159)
        Me.dgvData.Name = "dgvData"
        Me.dgvData.RowHeadersWidth = 51
        Me.dgvData.RowTemplate.Height = 24
        Me.dgvData.Size = New System.Drawing.Size(1797, 291)
        Me.dgvData.TabIndex = 3
        '
        'btnLoad
        '
        Me.btnLoad.Location = New System.Drawing.Point(333, 45)
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.Size = New System.Drawing.Size(75, 83)
        Me.btnLoad.TabIndex = 4
        Me.btnLoad.Text = "Tarik Data"
        Me.btnLoad.UseVisualStyleBackColor = True
        '
        'dtpTanggalDari
        '
        Me.dtpTanggalDari.Location = New System.Drawing.Point(122, 46)
        Me.dtpTanggalDari.Name = "dtpTanggalDari"
        Me.dtpTanggalDari.Size = New System.Drawing.Size(200, 22)
        Me.dtpTanggalDari.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(23, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 16)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Dari:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(23, 105)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 16)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Status : "
        '
        'Lstatus
        '
        Me.Lstatus.AutoSize = True
        Me.Lstatus.Location = New System.Drawing.Point(119, 105)
        Me.Lstatus.Name = "Lstatus"
        Me.Lstatus.Size = New System.Drawing.Size(16, 16)
        Me.Lstatus.TabIndex = 8
        Me.Lstatus.Text = "..."
        '
        'pbLoading2
        '
        Me.pbLoading2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbLoading2.Image = Global.MDBReaderApp.My.Resources.Resources.loading
        Me.pbLoading2.Location = New System.Drawing.Point(1658, 12)
        Me.pbLoading2.Name = "pbLoading2"
        Me.pbLoading2.Size = New System.Drawing.Size(127, 110)
        Me.pbLoading2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbLoading2.TabIndex = 9
        Me.pbLoading2.TabStop = False
        Me.pbLoading2.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.Ljamd)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.pbLoading2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1797, 159)
        Me.Panel1.TabIndex = 10
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.GroupBox4)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.dtpTanggalKe)
        Me.Panel2.Controls.Add(Me.BTServer)
        Me.Panel2.Controls.Add(Me.TBServer)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.BTHAutorun)
        Me.Panel2.Controls.Add(Me.BTAutorun)
        Me.Panel2.Controls.Add(Me.pbLoading)
        Me.Panel2.Controls.Add(Me.Ljam)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.GroupBox2)
        Me.Panel2.Controls.Add(Me.btnBrowse)
        Me.Panel2.Controls.Add(Me.GroupBox3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1797, 159)
        Me.Panel2.TabIndex = 12
        '
        'BTServer
        '
        Me.BTServer.Location = New System.Drawing.Point(711, 131)
        Me.BTServer.Name = "BTServer"
        Me.BTServer.Size = New System.Drawing.Size(75, 23)
        Me.BTServer.TabIndex = 17
        Me.BTServer.Text = "Save"
        Me.BTServer.UseVisualStyleBackColor = True
        '
        'TBServer
        '
        Me.TBServer.Location = New System.Drawing.Point(517, 132)
        Me.TBServer.Name = "TBServer"
        Me.TBServer.Size = New System.Drawing.Size(188, 22)
        Me.TBServer.TabIndex = 13
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(436, 135)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 16)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "URL Server:"
        '
        'BTHAutorun
        '
        Me.BTHAutorun.Location = New System.Drawing.Point(621, 91)
        Me.BTHAutorun.Name = "BTHAutorun"
        Me.BTHAutorun.Size = New System.Drawing.Size(165, 34)
        Me.BTHAutorun.TabIndex = 16
        Me.BTHAutorun.Text = "Hapus Auto Run"
        Me.BTHAutorun.UseVisualStyleBackColor = True
        '
        'BTAutorun
        '
        Me.BTAutorun.Location = New System.Drawing.Point(439, 91)
        Me.BTAutorun.Name = "BTAutorun"
        Me.BTAutorun.Size = New System.Drawing.Size(164, 35)
        Me.BTAutorun.TabIndex = 11
        Me.BTAutorun.Text = "Set Auto Run"
        Me.BTAutorun.UseVisualStyleBackColor = True
        '
        'pbLoading
        '
        Me.pbLoading.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbLoading.Image = Global.MDBReaderApp.My.Resources.Resources.loading
        Me.pbLoading.Location = New System.Drawing.Point(1658, 14)
        Me.pbLoading.Name = "pbLoading"
        Me.pbLoading.Size = New System.Drawing.Size(127, 106)
        Me.pbLoading.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbLoading.TabIndex = 15
        Me.pbLoading.TabStop = False
        Me.pbLoading.Visible = False
        '
        'Ljam
        '
        Me.Ljam.AutoSize = True
        Me.Ljam.Location = New System.Drawing.Point(119, 130)
        Me.Ljam.Name = "Ljam"
        Me.Ljam.Size = New System.Drawing.Size(16, 16)
        Me.Ljam.TabIndex = 11
        Me.Ljam.Text = "..."
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(23, 130)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(39, 16)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Jam :"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CBtarikauto)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.TbInterval)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.btnSave)
        Me.GroupBox2.Controls.Add(Me.sore)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.pagi)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Location = New System.Drawing.Point(813, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(333, 141)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Jadwal Tarik Harian"
        '
        'CBtarikauto
        '
        Me.CBtarikauto.AutoSize = True
        Me.CBtarikauto.Location = New System.Drawing.Point(18, 117)
        Me.CBtarikauto.Name = "CBtarikauto"
        Me.CBtarikauto.Size = New System.Drawing.Size(195, 20)
        Me.CBtarikauto.TabIndex = 21
        Me.CBtarikauto.Text = "Auto Tarik ktk Buka Aplikasi"
        Me.CBtarikauto.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(228, 82)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(42, 16)
        Me.Label11.TabIndex = 18
        Me.Label11.Text = "menit."
        '
        'TbInterval
        '
        Me.TbInterval.Location = New System.Drawing.Point(90, 79)
        Me.TbInterval.Name = "TbInterval"
        Me.TbInterval.Size = New System.Drawing.Size(132, 22)
        Me.TbInterval.TabIndex = 17
        Me.TbInterval.Text = "35"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(15, 82)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(50, 32)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Interval" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Setiap"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(228, 27)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(99, 47)
        Me.btnSave.TabIndex = 11
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'sore
        '
        Me.sore.Location = New System.Drawing.Point(90, 51)
        Me.sore.Name = "sore"
        Me.sore.Size = New System.Drawing.Size(132, 22)
        Me.sore.TabIndex = 14
        Me.sore.Text = "23:00"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(15, 54)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(42, 16)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "Sore :"
        '
        'pagi
        '
        Me.pagi.Location = New System.Drawing.Point(90, 23)
        Me.pagi.Name = "pagi"
        Me.pagi.Size = New System.Drawing.Size(132, 22)
        Me.pagi.TabIndex = 12
        Me.pagi.Text = "00:00"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(15, 27)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(41, 16)
        Me.Label10.TabIndex = 11
        Me.Label10.Text = "Pagi :"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lastTarik)
        Me.GroupBox3.Location = New System.Drawing.Point(439, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(347, 73)
        Me.GroupBox3.TabIndex = 14
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Terakhir Penarikan"
        '
        'lastTarik
        '
        Me.lastTarik.AutoSize = True
        Me.lastTarik.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lastTarik.Location = New System.Drawing.Point(15, 20)
        Me.lastTarik.Name = "lastTarik"
        Me.lastTarik.Size = New System.Drawing.Size(39, 36)
        Me.lastTarik.TabIndex = 13
        Me.lastTarik.Text = "..."
        '
        'Ljamd
        '
        Me.Ljamd.AutoSize = True
        Me.Ljamd.Location = New System.Drawing.Point(119, 106)
        Me.Ljamd.Name = "Ljamd"
        Me.Ljamd.Size = New System.Drawing.Size(0, 16)
        Me.Ljamd.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(23, 106)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 16)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Jam :"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnjadwal)
        Me.GroupBox1.Controls.Add(Me.sore1)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.pagi1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Location = New System.Drawing.Point(813, 18)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(333, 100)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Jadwal Tarik Harian"
        '
        'btnjadwal
        '
        Me.btnjadwal.Location = New System.Drawing.Point(228, 36)
        Me.btnjadwal.Name = "btnjadwal"
        Me.btnjadwal.Size = New System.Drawing.Size(99, 47)
        Me.btnjadwal.TabIndex = 11
        Me.btnjadwal.Text = "Save"
        Me.btnjadwal.UseVisualStyleBackColor = True
        '
        'sore1
        '
        Me.sore1.Location = New System.Drawing.Point(90, 60)
        Me.sore1.Name = "sore1"
        Me.sore1.Size = New System.Drawing.Size(132, 22)
        Me.sore1.TabIndex = 14
        Me.sore1.Text = "16:00"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(15, 63)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 16)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Sore :"
        '
        'pagi1
        '
        Me.pagi1.Location = New System.Drawing.Point(90, 33)
        Me.pagi1.Name = "pagi1"
        Me.pagi1.Size = New System.Drawing.Size(132, 22)
        Me.pagi1.TabIndex = 12
        Me.pagi1.Text = "07:15"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 36)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 16)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Pagi :"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 60000
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(26, 211)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(200, 22)
        Me.TextBox1.TabIndex = 11
        Me.TextBox1.Visible = False
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "Tarik Data MDB"
        Me.NotifyIcon1.Visible = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuShow, Me.menuExit})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(146, 52)
        '
        'menuShow
        '
        Me.menuShow.Name = "menuShow"
        Me.menuShow.Size = New System.Drawing.Size(145, 24)
        Me.menuShow.Text = "Tampilkan"
        '
        'menuExit
        '
        Me.menuExit.Name = "menuExit"
        Me.menuExit.Size = New System.Drawing.Size(145, 24)
        Me.menuExit.Text = "Keluar"
        '
        'Timer2
        '
        Me.Timer2.Interval = 1200000
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(23, 81)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(26, 16)
        Me.Label13.TabIndex = 13
        Me.Label13.Text = "Ke:"
        '
        'dtpTanggalKe
        '
        Me.dtpTanggalKe.Location = New System.Drawing.Point(122, 76)
        Me.dtpTanggalKe.Name = "dtpTanggalKe"
        Me.dtpTanggalKe.Size = New System.Drawing.Size(200, 22)
        Me.dtpTanggalKe.TabIndex = 12
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.BtPortTarik)
        Me.GroupBox4.Controls.Add(Me.TbPortTarik)
        Me.GroupBox4.Controls.Add(Me.Label17)
        Me.GroupBox4.Controls.Add(Me.lTotalq)
        Me.GroupBox4.Controls.Add(Me.Label18)
        Me.GroupBox4.Controls.Add(Me.lEtime)
        Me.GroupBox4.Controls.Add(Me.lEdate)
        Me.GroupBox4.Controls.Add(Me.lEtag)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Location = New System.Drawing.Point(1174, 12)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(406, 141)
        Me.GroupBox4.TabIndex = 18
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Status Tarik"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(7, 27)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(35, 16)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Etag"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(128, 27)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(43, 16)
        Me.Label15.TabIndex = 1
        Me.Label15.Text = "Edate"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(246, 26)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(41, 16)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "Etime"
        '
        'lEtime
        '
        Me.lEtime.AutoSize = True
        Me.lEtime.Location = New System.Drawing.Point(246, 57)
        Me.lEtime.Name = "lEtime"
        Me.lEtime.Size = New System.Drawing.Size(16, 16)
        Me.lEtime.TabIndex = 5
        Me.lEtime.Text = "..."
        '
        'lEdate
        '
        Me.lEdate.AutoSize = True
        Me.lEdate.Location = New System.Drawing.Point(128, 58)
        Me.lEdate.Name = "lEdate"
        Me.lEdate.Size = New System.Drawing.Size(16, 16)
        Me.lEdate.TabIndex = 4
        Me.lEdate.Text = "..."
        '
        'lEtag
        '
        Me.lEtag.AutoSize = True
        Me.lEtag.Location = New System.Drawing.Point(7, 58)
        Me.lEtag.Name = "lEtag"
        Me.lEtag.Size = New System.Drawing.Size(16, 16)
        Me.lEtag.TabIndex = 3
        Me.lEtag.Text = "..."
        '
        'lTotalq
        '
        Me.lTotalq.AutoSize = True
        Me.lTotalq.Location = New System.Drawing.Point(348, 57)
        Me.lTotalq.Name = "lTotalq"
        Me.lTotalq.Size = New System.Drawing.Size(14, 16)
        Me.lTotalq.TabIndex = 7
        Me.lTotalq.Text = "0"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(348, 26)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(38, 16)
        Me.Label18.TabIndex = 6
        Me.Label18.Text = "Total"
        '
        'TbPortTarik
        '
        Me.TbPortTarik.Location = New System.Drawing.Point(85, 91)
        Me.TbPortTarik.Name = "TbPortTarik"
        Me.TbPortTarik.Size = New System.Drawing.Size(132, 22)
        Me.TbPortTarik.TabIndex = 23
        Me.TbPortTarik.Text = "8080"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(10, 95)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(71, 16)
        Me.Label17.TabIndex = 22
        Me.Label17.Text = "Port Tarik :"
        '
        'BtPortTarik
        '
        Me.BtPortTarik.Location = New System.Drawing.Point(223, 91)
        Me.BtPortTarik.Name = "BtPortTarik"
        Me.BtPortTarik.Size = New System.Drawing.Size(78, 25)
        Me.BtPortTarik.TabIndex = 22
        Me.BtPortTarik.Text = "Save"
        Me.BtPortTarik.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1797, 450)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Lstatus)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dtpTanggalDari)
        Me.Controls.Add(Me.btnLoad)
        Me.Controls.Add(Me.dgvData)
        Me.Controls.Add(Me.txtFilePath)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "Aplikasi Tarik Data"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        CType(Me.dgvData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbLoading2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.pbLoading, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents txtFilePath As TextBox
    Friend WithEvents btnBrowse As Button
    Friend WithEvents dgvData As DataGridView
    Friend WithEvents btnLoad As Button
    Friend WithEvents dtpTanggalDari As DateTimePicker
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Lstatus As Label
    Friend WithEvents pbLoading2 As PictureBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents btnjadwal As Button
    Friend WithEvents sore1 As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents pagi1 As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Timer1 As Timer
    Friend WithEvents Ljamd As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents lastTarik As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents btnSave As Button
    Friend WithEvents sore As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents pagi As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Ljam As Label
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents pbLoading As PictureBox
    Friend WithEvents BTAutorun As Button
    Friend WithEvents BTHAutorun As Button
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents NotifyIcon1 As NotifyIcon
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents menuShow As ToolStripMenuItem
    Friend WithEvents menuExit As ToolStripMenuItem
    Friend WithEvents TbInterval As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Timer2 As Timer
    Friend WithEvents CBtarikauto As CheckBox
    Friend WithEvents TBServer As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents BTServer As Button
    Friend WithEvents Label13 As Label
    Friend WithEvents dtpTanggalKe As DateTimePicker
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents Label14 As Label
    Friend WithEvents lEtime As Label
    Friend WithEvents lEdate As Label
    Friend WithEvents lEtag As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents lTotalq As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents TbPortTarik As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents BtPortTarik As Button
End Class
