Partial Class Album
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Album))
        Me.backPanel = New System.Windows.Forms.Panel()
        Me.bkgPanel = New System.Windows.Forms.Panel()
        Me.listPanel = New System.Windows.Forms.Panel()
        Me.printPage = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.zoom1 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.bMinus1 = New System.Windows.Forms.Label()
        Me.bPlus1 = New System.Windows.Forms.Label()
        Me.openImage1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.zoom10 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.bMinus10 = New System.Windows.Forms.Label()
        Me.bPlus10 = New System.Windows.Forms.Label()
        Me.openImage10 = New System.Windows.Forms.Label()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.zoom9 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.bMinus9 = New System.Windows.Forms.Label()
        Me.bPlus9 = New System.Windows.Forms.Label()
        Me.openImage9 = New System.Windows.Forms.Label()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.zoom8 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.bMinus8 = New System.Windows.Forms.Label()
        Me.bPlus8 = New System.Windows.Forms.Label()
        Me.openImage8 = New System.Windows.Forms.Label()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.zoom7 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.bMinus7 = New System.Windows.Forms.Label()
        Me.bPlus7 = New System.Windows.Forms.Label()
        Me.openImage7 = New System.Windows.Forms.Label()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.zoom6 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.bMinus6 = New System.Windows.Forms.Label()
        Me.bPlus6 = New System.Windows.Forms.Label()
        Me.openImage6 = New System.Windows.Forms.Label()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.zoom5 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.bMinus5 = New System.Windows.Forms.Label()
        Me.bPlus5 = New System.Windows.Forms.Label()
        Me.openImage5 = New System.Windows.Forms.Label()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.zoom4 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.bMinus4 = New System.Windows.Forms.Label()
        Me.bPlus4 = New System.Windows.Forms.Label()
        Me.openImage4 = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.zoom3 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.bMinus3 = New System.Windows.Forms.Label()
        Me.bPlus3 = New System.Windows.Forms.Label()
        Me.openImage3 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.zoom2 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.bMinus2 = New System.Windows.Forms.Label()
        Me.bPlus2 = New System.Windows.Forms.Label()
        Me.openImage2 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.pageLabel = New System.Windows.Forms.Label()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.bUpdate = New System.Windows.Forms.Button()
        Me.bPrintP = New System.Windows.Forms.Button()
        Me.bBkg = New System.Windows.Forms.Button()
        Me.bSaveAs = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer5 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer6 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer7 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer8 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer9 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer10 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerListPanel = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.pageScroller = New System.Windows.Forms.Panel()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.status1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.bkgMode = New System.Windows.Forms.ComboBox()
        Me.toolbar = New System.Windows.Forms.Panel()
        Me.bPrint = New System.Windows.Forms.Button()
        Me.LabelBackIma = New System.Windows.Forms.Label()
        Me.bkgModeLabel = New System.Windows.Forms.Label()
        Me.backPanel.SuspendLayout()
        Me.printPage.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel10.SuspendLayout()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel9.SuspendLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageScroller.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.toolbar.SuspendLayout()
        Me.SuspendLayout()
        '
        'backPanel
        '
        Me.backPanel.BackColor = System.Drawing.Color.LightGray
        Me.backPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.backPanel.Controls.Add(Me.bkgPanel)
        Me.backPanel.Controls.Add(Me.listPanel)
        Me.backPanel.Dock = System.Windows.Forms.DockStyle.Left
        Me.backPanel.Location = New System.Drawing.Point(0, 81)
        Me.backPanel.Margin = New System.Windows.Forms.Padding(6)
        Me.backPanel.Name = "backPanel"
        Me.backPanel.Size = New System.Drawing.Size(558, 1207)
        Me.backPanel.TabIndex = 0
        '
        'bkgPanel
        '
        Me.bkgPanel.AutoScroll = True
        Me.bkgPanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.bkgPanel.BackColor = System.Drawing.Color.Gainsboro
        Me.bkgPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.bkgPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.bkgPanel.Location = New System.Drawing.Point(344, 0)
        Me.bkgPanel.Margin = New System.Windows.Forms.Padding(6)
        Me.bkgPanel.Name = "bkgPanel"
        Me.bkgPanel.Padding = New System.Windows.Forms.Padding(6)
        Me.bkgPanel.Size = New System.Drawing.Size(212, 1205)
        Me.bkgPanel.TabIndex = 55
        '
        'listPanel
        '
        Me.listPanel.AutoScroll = True
        Me.listPanel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.listPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.listPanel.Dock = System.Windows.Forms.DockStyle.Left
        Me.listPanel.Location = New System.Drawing.Point(0, 0)
        Me.listPanel.Margin = New System.Windows.Forms.Padding(6)
        Me.listPanel.Name = "listPanel"
        Me.listPanel.Padding = New System.Windows.Forms.Padding(6)
        Me.listPanel.Size = New System.Drawing.Size(344, 1205)
        Me.listPanel.TabIndex = 2
        '
        'printPage
        '
        Me.printPage.BackColor = System.Drawing.Color.White
        Me.printPage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.printPage.Controls.Add(Me.Panel1)
        Me.printPage.Controls.Add(Me.TextBox10)
        Me.printPage.Controls.Add(Me.TextBox9)
        Me.printPage.Controls.Add(Me.TextBox8)
        Me.printPage.Controls.Add(Me.TextBox7)
        Me.printPage.Controls.Add(Me.TextBox6)
        Me.printPage.Controls.Add(Me.TextBox5)
        Me.printPage.Controls.Add(Me.TextBox4)
        Me.printPage.Controls.Add(Me.TextBox3)
        Me.printPage.Controls.Add(Me.TextBox2)
        Me.printPage.Controls.Add(Me.TextBox1)
        Me.printPage.Controls.Add(Me.Panel10)
        Me.printPage.Controls.Add(Me.Panel9)
        Me.printPage.Controls.Add(Me.Panel8)
        Me.printPage.Controls.Add(Me.Panel7)
        Me.printPage.Controls.Add(Me.Panel6)
        Me.printPage.Controls.Add(Me.Panel5)
        Me.printPage.Controls.Add(Me.Panel4)
        Me.printPage.Controls.Add(Me.Panel3)
        Me.printPage.Controls.Add(Me.Panel2)
        Me.printPage.Controls.Add(Me.pageLabel)
        Me.printPage.Location = New System.Drawing.Point(12, 12)
        Me.printPage.Margin = New System.Windows.Forms.Padding(6)
        Me.printPage.Name = "printPage"
        Me.printPage.Size = New System.Drawing.Size(840, 1129)
        Me.printPage.TabIndex = 2
        Me.printPage.Visible = False
        '
        'Panel1
        '
        Me.Panel1.AllowDrop = True
        Me.Panel1.Controls.Add(Me.zoom1)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.bMinus1)
        Me.Panel1.Controls.Add(Me.bPlus1)
        Me.Panel1.Controls.Add(Me.openImage1)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Enabled = False
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(300, 192)
        Me.Panel1.TabIndex = 1
        Me.Panel1.Visible = False
        '
        'zoom1
        '
        Me.zoom1.AutoSize = True
        Me.zoom1.BackColor = System.Drawing.Color.Black
        Me.zoom1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zoom1.ForeColor = System.Drawing.Color.PaleTurquoise
        Me.zoom1.Location = New System.Drawing.Point(78, 6)
        Me.zoom1.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.zoom1.Name = "zoom1"
        Me.zoom1.Padding = New System.Windows.Forms.Padding(2)
        Me.zoom1.Size = New System.Drawing.Size(30, 33)
        Me.zoom1.TabIndex = 37
        Me.zoom1.Text = "1"
        Me.zoom1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.zoom1.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Black
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.PaleTurquoise
        Me.Label1.Location = New System.Drawing.Point(56, 6)
        Me.Label1.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(2)
        Me.Label1.Size = New System.Drawing.Size(29, 33)
        Me.Label1.TabIndex = 41
        Me.Label1.Text = "x"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Visible = False
        '
        'bMinus1
        '
        Me.bMinus1.BackColor = System.Drawing.Color.Transparent
        Me.bMinus1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.bMinus1.Enabled = False
        Me.bMinus1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bMinus1.ForeColor = System.Drawing.Color.Black
        Me.bMinus1.Location = New System.Drawing.Point(6, 98)
        Me.bMinus1.Margin = New System.Windows.Forms.Padding(0)
        Me.bMinus1.Name = "bMinus1"
        Me.bMinus1.Size = New System.Drawing.Size(42, 40)
        Me.bMinus1.TabIndex = 39
        Me.bMinus1.Text = "-"
        Me.bMinus1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.bMinus1, "Zoom out")
        '
        'bPlus1
        '
        Me.bPlus1.BackColor = System.Drawing.Color.Transparent
        Me.bPlus1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.bPlus1.Enabled = False
        Me.bPlus1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bPlus1.ForeColor = System.Drawing.Color.Black
        Me.bPlus1.Location = New System.Drawing.Point(6, 52)
        Me.bPlus1.Margin = New System.Windows.Forms.Padding(0)
        Me.bPlus1.Name = "bPlus1"
        Me.bPlus1.Size = New System.Drawing.Size(42, 40)
        Me.bPlus1.TabIndex = 38
        Me.bPlus1.Text = "+"
        Me.bPlus1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.bPlus1, "Zoom in")
        '
        'openImage1
        '
        Me.openImage1.BackColor = System.Drawing.Color.White
        Me.openImage1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.openImage1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.openImage1.Location = New System.Drawing.Point(6, 6)
        Me.openImage1.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.openImage1.Name = "openImage1"
        Me.openImage1.Size = New System.Drawing.Size(42, 40)
        Me.openImage1.TabIndex = 40
        Me.openImage1.Text = "..."
        Me.openImage1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.openImage1, "Open an Image")
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(300, 192)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox1, "Image 1")
        '
        'TextBox10
        '
        Me.TextBox10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox10.Enabled = False
        Me.TextBox10.ForeColor = System.Drawing.Color.DimGray
        Me.TextBox10.Location = New System.Drawing.Point(624, 460)
        Me.TextBox10.Margin = New System.Windows.Forms.Padding(6)
        Me.TextBox10.Multiline = True
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(198, 37)
        Me.TextBox10.TabIndex = 51
        Me.TextBox10.Visible = False
        '
        'TextBox9
        '
        Me.TextBox9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox9.Enabled = False
        Me.TextBox9.ForeColor = System.Drawing.Color.DimGray
        Me.TextBox9.Location = New System.Drawing.Point(624, 410)
        Me.TextBox9.Margin = New System.Windows.Forms.Padding(6)
        Me.TextBox9.Multiline = True
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(198, 37)
        Me.TextBox9.TabIndex = 50
        Me.TextBox9.Visible = False
        '
        'TextBox8
        '
        Me.TextBox8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox8.Enabled = False
        Me.TextBox8.ForeColor = System.Drawing.Color.DimGray
        Me.TextBox8.Location = New System.Drawing.Point(624, 360)
        Me.TextBox8.Margin = New System.Windows.Forms.Padding(6)
        Me.TextBox8.Multiline = True
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(198, 37)
        Me.TextBox8.TabIndex = 49
        Me.TextBox8.Visible = False
        '
        'TextBox7
        '
        Me.TextBox7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox7.Enabled = False
        Me.TextBox7.ForeColor = System.Drawing.Color.DimGray
        Me.TextBox7.Location = New System.Drawing.Point(624, 310)
        Me.TextBox7.Margin = New System.Windows.Forms.Padding(6)
        Me.TextBox7.Multiline = True
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(198, 37)
        Me.TextBox7.TabIndex = 48
        Me.TextBox7.Visible = False
        '
        'TextBox6
        '
        Me.TextBox6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox6.Enabled = False
        Me.TextBox6.ForeColor = System.Drawing.Color.DimGray
        Me.TextBox6.Location = New System.Drawing.Point(624, 260)
        Me.TextBox6.Margin = New System.Windows.Forms.Padding(6)
        Me.TextBox6.Multiline = True
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(198, 37)
        Me.TextBox6.TabIndex = 47
        Me.TextBox6.Visible = False
        '
        'TextBox5
        '
        Me.TextBox5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox5.Enabled = False
        Me.TextBox5.ForeColor = System.Drawing.Color.DimGray
        Me.TextBox5.Location = New System.Drawing.Point(624, 208)
        Me.TextBox5.Margin = New System.Windows.Forms.Padding(6)
        Me.TextBox5.Multiline = True
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(198, 37)
        Me.TextBox5.TabIndex = 46
        Me.TextBox5.Visible = False
        '
        'TextBox4
        '
        Me.TextBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox4.Enabled = False
        Me.TextBox4.ForeColor = System.Drawing.Color.DimGray
        Me.TextBox4.Location = New System.Drawing.Point(624, 156)
        Me.TextBox4.Margin = New System.Windows.Forms.Padding(6)
        Me.TextBox4.Multiline = True
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(198, 37)
        Me.TextBox4.TabIndex = 45
        Me.TextBox4.Visible = False
        '
        'TextBox3
        '
        Me.TextBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox3.Enabled = False
        Me.TextBox3.ForeColor = System.Drawing.Color.DimGray
        Me.TextBox3.Location = New System.Drawing.Point(624, 106)
        Me.TextBox3.Margin = New System.Windows.Forms.Padding(6)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(198, 37)
        Me.TextBox3.TabIndex = 44
        Me.TextBox3.Visible = False
        '
        'TextBox2
        '
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox2.Enabled = False
        Me.TextBox2.ForeColor = System.Drawing.Color.DimGray
        Me.TextBox2.Location = New System.Drawing.Point(624, 56)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(6)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(198, 37)
        Me.TextBox2.TabIndex = 43
        Me.TextBox2.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.Enabled = False
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.749999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.DimGray
        Me.TextBox1.Location = New System.Drawing.Point(624, 6)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(6)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(198, 37)
        Me.TextBox1.TabIndex = 42
        Me.TextBox1.Visible = False
        '
        'Panel10
        '
        Me.Panel10.AllowDrop = True
        Me.Panel10.Controls.Add(Me.zoom10)
        Me.Panel10.Controls.Add(Me.Label10)
        Me.Panel10.Controls.Add(Me.bMinus10)
        Me.Panel10.Controls.Add(Me.bPlus10)
        Me.Panel10.Controls.Add(Me.openImage10)
        Me.Panel10.Controls.Add(Me.PictureBox10)
        Me.Panel10.Enabled = False
        Me.Panel10.Location = New System.Drawing.Point(312, 815)
        Me.Panel10.Margin = New System.Windows.Forms.Padding(6)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(300, 192)
        Me.Panel10.TabIndex = 41
        Me.Panel10.Visible = False
        '
        'zoom10
        '
        Me.zoom10.AutoSize = True
        Me.zoom10.BackColor = System.Drawing.Color.Black
        Me.zoom10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zoom10.ForeColor = System.Drawing.Color.PaleTurquoise
        Me.zoom10.Location = New System.Drawing.Point(78, 6)
        Me.zoom10.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.zoom10.Name = "zoom10"
        Me.zoom10.Padding = New System.Windows.Forms.Padding(2)
        Me.zoom10.Size = New System.Drawing.Size(30, 33)
        Me.zoom10.TabIndex = 37
        Me.zoom10.Text = "1"
        Me.zoom10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.zoom10.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Black
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.PaleTurquoise
        Me.Label10.Location = New System.Drawing.Point(56, 6)
        Me.Label10.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Padding = New System.Windows.Forms.Padding(2)
        Me.Label10.Size = New System.Drawing.Size(29, 33)
        Me.Label10.TabIndex = 42
        Me.Label10.Text = "x"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label10.Visible = False
        '
        'bMinus10
        '
        Me.bMinus10.BackColor = System.Drawing.Color.Transparent
        Me.bMinus10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.bMinus10.Enabled = False
        Me.bMinus10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bMinus10.ForeColor = System.Drawing.Color.Black
        Me.bMinus10.Location = New System.Drawing.Point(6, 98)
        Me.bMinus10.Margin = New System.Windows.Forms.Padding(0)
        Me.bMinus10.Name = "bMinus10"
        Me.bMinus10.Size = New System.Drawing.Size(42, 40)
        Me.bMinus10.TabIndex = 39
        Me.bMinus10.Text = "-"
        Me.bMinus10.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.bMinus10, "Zoom out")
        '
        'bPlus10
        '
        Me.bPlus10.BackColor = System.Drawing.Color.Transparent
        Me.bPlus10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.bPlus10.Enabled = False
        Me.bPlus10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bPlus10.ForeColor = System.Drawing.Color.Black
        Me.bPlus10.Location = New System.Drawing.Point(6, 52)
        Me.bPlus10.Margin = New System.Windows.Forms.Padding(0)
        Me.bPlus10.Name = "bPlus10"
        Me.bPlus10.Size = New System.Drawing.Size(42, 40)
        Me.bPlus10.TabIndex = 38
        Me.bPlus10.Text = "+"
        Me.bPlus10.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.bPlus10, "Zoom in")
        '
        'openImage10
        '
        Me.openImage10.BackColor = System.Drawing.Color.White
        Me.openImage10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.openImage10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.openImage10.Location = New System.Drawing.Point(6, 6)
        Me.openImage10.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.openImage10.Name = "openImage10"
        Me.openImage10.Size = New System.Drawing.Size(42, 40)
        Me.openImage10.TabIndex = 40
        Me.openImage10.Text = "..."
        Me.openImage10.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.openImage10, "Open an Image")
        '
        'PictureBox10
        '
        Me.PictureBox10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox10.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.PictureBox10.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox10.Margin = New System.Windows.Forms.Padding(6)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(300, 192)
        Me.PictureBox10.TabIndex = 0
        Me.PictureBox10.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox10, "Image 10")
        '
        'Panel9
        '
        Me.Panel9.AllowDrop = True
        Me.Panel9.Controls.Add(Me.zoom9)
        Me.Panel9.Controls.Add(Me.Label9)
        Me.Panel9.Controls.Add(Me.bMinus9)
        Me.Panel9.Controls.Add(Me.bPlus9)
        Me.Panel9.Controls.Add(Me.openImage9)
        Me.Panel9.Controls.Add(Me.PictureBox9)
        Me.Panel9.Enabled = False
        Me.Panel9.Location = New System.Drawing.Point(0, 815)
        Me.Panel9.Margin = New System.Windows.Forms.Padding(6)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(300, 192)
        Me.Panel9.TabIndex = 41
        Me.Panel9.Visible = False
        '
        'zoom9
        '
        Me.zoom9.AutoSize = True
        Me.zoom9.BackColor = System.Drawing.Color.Black
        Me.zoom9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zoom9.ForeColor = System.Drawing.Color.PaleTurquoise
        Me.zoom9.Location = New System.Drawing.Point(78, 6)
        Me.zoom9.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.zoom9.Name = "zoom9"
        Me.zoom9.Padding = New System.Windows.Forms.Padding(2)
        Me.zoom9.Size = New System.Drawing.Size(30, 33)
        Me.zoom9.TabIndex = 37
        Me.zoom9.Text = "1"
        Me.zoom9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.zoom9.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Black
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.PaleTurquoise
        Me.Label9.Location = New System.Drawing.Point(56, 6)
        Me.Label9.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Padding = New System.Windows.Forms.Padding(2)
        Me.Label9.Size = New System.Drawing.Size(29, 33)
        Me.Label9.TabIndex = 42
        Me.Label9.Text = "x"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label9.Visible = False
        '
        'bMinus9
        '
        Me.bMinus9.BackColor = System.Drawing.Color.Transparent
        Me.bMinus9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.bMinus9.Enabled = False
        Me.bMinus9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bMinus9.ForeColor = System.Drawing.Color.Black
        Me.bMinus9.Location = New System.Drawing.Point(6, 98)
        Me.bMinus9.Margin = New System.Windows.Forms.Padding(0)
        Me.bMinus9.Name = "bMinus9"
        Me.bMinus9.Size = New System.Drawing.Size(42, 40)
        Me.bMinus9.TabIndex = 39
        Me.bMinus9.Text = "-"
        Me.bMinus9.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.bMinus9, "Zoom out")
        '
        'bPlus9
        '
        Me.bPlus9.BackColor = System.Drawing.Color.Transparent
        Me.bPlus9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.bPlus9.Enabled = False
        Me.bPlus9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bPlus9.ForeColor = System.Drawing.Color.Black
        Me.bPlus9.Location = New System.Drawing.Point(6, 52)
        Me.bPlus9.Margin = New System.Windows.Forms.Padding(0)
        Me.bPlus9.Name = "bPlus9"
        Me.bPlus9.Size = New System.Drawing.Size(42, 40)
        Me.bPlus9.TabIndex = 38
        Me.bPlus9.Text = "+"
        Me.bPlus9.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.bPlus9, "Zoom in")
        '
        'openImage9
        '
        Me.openImage9.BackColor = System.Drawing.Color.White
        Me.openImage9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.openImage9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.openImage9.Location = New System.Drawing.Point(6, 6)
        Me.openImage9.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.openImage9.Name = "openImage9"
        Me.openImage9.Size = New System.Drawing.Size(42, 40)
        Me.openImage9.TabIndex = 40
        Me.openImage9.Text = "..."
        Me.openImage9.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.openImage9, "Open an Image")
        '
        'PictureBox9
        '
        Me.PictureBox9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox9.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.PictureBox9.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox9.Margin = New System.Windows.Forms.Padding(6)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(300, 192)
        Me.PictureBox9.TabIndex = 0
        Me.PictureBox9.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox9, "Image 9")
        '
        'Panel8
        '
        Me.Panel8.AllowDrop = True
        Me.Panel8.Controls.Add(Me.zoom8)
        Me.Panel8.Controls.Add(Me.Label8)
        Me.Panel8.Controls.Add(Me.bMinus8)
        Me.Panel8.Controls.Add(Me.bPlus8)
        Me.Panel8.Controls.Add(Me.openImage8)
        Me.Panel8.Controls.Add(Me.PictureBox8)
        Me.Panel8.Enabled = False
        Me.Panel8.Location = New System.Drawing.Point(312, 612)
        Me.Panel8.Margin = New System.Windows.Forms.Padding(6)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(300, 192)
        Me.Panel8.TabIndex = 41
        Me.Panel8.Visible = False
        '
        'zoom8
        '
        Me.zoom8.AutoSize = True
        Me.zoom8.BackColor = System.Drawing.Color.Black
        Me.zoom8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zoom8.ForeColor = System.Drawing.Color.PaleTurquoise
        Me.zoom8.Location = New System.Drawing.Point(78, 6)
        Me.zoom8.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.zoom8.Name = "zoom8"
        Me.zoom8.Padding = New System.Windows.Forms.Padding(2)
        Me.zoom8.Size = New System.Drawing.Size(30, 33)
        Me.zoom8.TabIndex = 37
        Me.zoom8.Text = "1"
        Me.zoom8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.zoom8.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Black
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.PaleTurquoise
        Me.Label8.Location = New System.Drawing.Point(56, 6)
        Me.Label8.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Padding = New System.Windows.Forms.Padding(2)
        Me.Label8.Size = New System.Drawing.Size(29, 33)
        Me.Label8.TabIndex = 42
        Me.Label8.Text = "x"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label8.Visible = False
        '
        'bMinus8
        '
        Me.bMinus8.BackColor = System.Drawing.Color.Transparent
        Me.bMinus8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.bMinus8.Enabled = False
        Me.bMinus8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bMinus8.ForeColor = System.Drawing.Color.Black
        Me.bMinus8.Location = New System.Drawing.Point(6, 98)
        Me.bMinus8.Margin = New System.Windows.Forms.Padding(0)
        Me.bMinus8.Name = "bMinus8"
        Me.bMinus8.Size = New System.Drawing.Size(42, 40)
        Me.bMinus8.TabIndex = 39
        Me.bMinus8.Text = "-"
        Me.bMinus8.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.bMinus8, "Zoom out")
        '
        'bPlus8
        '
        Me.bPlus8.BackColor = System.Drawing.Color.Transparent
        Me.bPlus8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.bPlus8.Enabled = False
        Me.bPlus8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bPlus8.ForeColor = System.Drawing.Color.Black
        Me.bPlus8.Location = New System.Drawing.Point(6, 52)
        Me.bPlus8.Margin = New System.Windows.Forms.Padding(0)
        Me.bPlus8.Name = "bPlus8"
        Me.bPlus8.Size = New System.Drawing.Size(42, 40)
        Me.bPlus8.TabIndex = 38
        Me.bPlus8.Text = "+"
        Me.bPlus8.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.bPlus8, "Zoom in")
        '
        'openImage8
        '
        Me.openImage8.BackColor = System.Drawing.Color.White
        Me.openImage8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.openImage8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.openImage8.Location = New System.Drawing.Point(6, 6)
        Me.openImage8.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.openImage8.Name = "openImage8"
        Me.openImage8.Size = New System.Drawing.Size(42, 40)
        Me.openImage8.TabIndex = 40
        Me.openImage8.Text = "..."
        Me.openImage8.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.openImage8, "Open an Image")
        '
        'PictureBox8
        '
        Me.PictureBox8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox8.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.PictureBox8.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox8.Margin = New System.Windows.Forms.Padding(6)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(300, 192)
        Me.PictureBox8.TabIndex = 0
        Me.PictureBox8.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox8, "Image 8")
        '
        'Panel7
        '
        Me.Panel7.AllowDrop = True
        Me.Panel7.Controls.Add(Me.zoom7)
        Me.Panel7.Controls.Add(Me.Label7)
        Me.Panel7.Controls.Add(Me.bMinus7)
        Me.Panel7.Controls.Add(Me.bPlus7)
        Me.Panel7.Controls.Add(Me.openImage7)
        Me.Panel7.Controls.Add(Me.PictureBox7)
        Me.Panel7.Enabled = False
        Me.Panel7.Location = New System.Drawing.Point(0, 612)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(6)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(300, 192)
        Me.Panel7.TabIndex = 41
        Me.Panel7.Visible = False
        '
        'zoom7
        '
        Me.zoom7.AutoSize = True
        Me.zoom7.BackColor = System.Drawing.Color.Black
        Me.zoom7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zoom7.ForeColor = System.Drawing.Color.PaleTurquoise
        Me.zoom7.Location = New System.Drawing.Point(78, 6)
        Me.zoom7.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.zoom7.Name = "zoom7"
        Me.zoom7.Padding = New System.Windows.Forms.Padding(2)
        Me.zoom7.Size = New System.Drawing.Size(30, 33)
        Me.zoom7.TabIndex = 37
        Me.zoom7.Text = "1"
        Me.zoom7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.zoom7.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Black
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.PaleTurquoise
        Me.Label7.Location = New System.Drawing.Point(56, 6)
        Me.Label7.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Padding = New System.Windows.Forms.Padding(2)
        Me.Label7.Size = New System.Drawing.Size(29, 33)
        Me.Label7.TabIndex = 42
        Me.Label7.Text = "x"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label7.Visible = False
        '
        'bMinus7
        '
        Me.bMinus7.BackColor = System.Drawing.Color.Transparent
        Me.bMinus7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.bMinus7.Enabled = False
        Me.bMinus7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bMinus7.ForeColor = System.Drawing.Color.Black
        Me.bMinus7.Location = New System.Drawing.Point(6, 98)
        Me.bMinus7.Margin = New System.Windows.Forms.Padding(0)
        Me.bMinus7.Name = "bMinus7"
        Me.bMinus7.Size = New System.Drawing.Size(42, 40)
        Me.bMinus7.TabIndex = 39
        Me.bMinus7.Text = "-"
        Me.bMinus7.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.bMinus7, "Zoom out")
        '
        'bPlus7
        '
        Me.bPlus7.BackColor = System.Drawing.Color.Transparent
        Me.bPlus7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.bPlus7.Enabled = False
        Me.bPlus7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bPlus7.ForeColor = System.Drawing.Color.Black
        Me.bPlus7.Location = New System.Drawing.Point(6, 52)
        Me.bPlus7.Margin = New System.Windows.Forms.Padding(0)
        Me.bPlus7.Name = "bPlus7"
        Me.bPlus7.Size = New System.Drawing.Size(42, 40)
        Me.bPlus7.TabIndex = 38
        Me.bPlus7.Text = "+"
        Me.bPlus7.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.bPlus7, "Zoom in")
        '
        'openImage7
        '
        Me.openImage7.BackColor = System.Drawing.Color.White
        Me.openImage7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.openImage7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.openImage7.Location = New System.Drawing.Point(6, 6)
        Me.openImage7.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.openImage7.Name = "openImage7"
        Me.openImage7.Size = New System.Drawing.Size(42, 40)
        Me.openImage7.TabIndex = 40
        Me.openImage7.Text = "..."
        Me.openImage7.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.openImage7, "Open an Image")
        '
        'PictureBox7
        '
        Me.PictureBox7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox7.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.PictureBox7.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox7.Margin = New System.Windows.Forms.Padding(6)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(300, 192)
        Me.PictureBox7.TabIndex = 0
        Me.PictureBox7.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox7, "Image 7")
        '
        'Panel6
        '
        Me.Panel6.AllowDrop = True
        Me.Panel6.Controls.Add(Me.zoom6)
        Me.Panel6.Controls.Add(Me.Label6)
        Me.Panel6.Controls.Add(Me.bMinus6)
        Me.Panel6.Controls.Add(Me.bPlus6)
        Me.Panel6.Controls.Add(Me.openImage6)
        Me.Panel6.Controls.Add(Me.PictureBox6)
        Me.Panel6.Enabled = False
        Me.Panel6.Location = New System.Drawing.Point(312, 408)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(6)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(300, 192)
        Me.Panel6.TabIndex = 41
        Me.Panel6.Visible = False
        '
        'zoom6
        '
        Me.zoom6.AutoSize = True
        Me.zoom6.BackColor = System.Drawing.Color.Black
        Me.zoom6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zoom6.ForeColor = System.Drawing.Color.PaleTurquoise
        Me.zoom6.Location = New System.Drawing.Point(78, 6)
        Me.zoom6.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.zoom6.Name = "zoom6"
        Me.zoom6.Padding = New System.Windows.Forms.Padding(2)
        Me.zoom6.Size = New System.Drawing.Size(30, 33)
        Me.zoom6.TabIndex = 37
        Me.zoom6.Text = "1"
        Me.zoom6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.zoom6.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Black
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.PaleTurquoise
        Me.Label6.Location = New System.Drawing.Point(56, 6)
        Me.Label6.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Padding = New System.Windows.Forms.Padding(2)
        Me.Label6.Size = New System.Drawing.Size(29, 33)
        Me.Label6.TabIndex = 42
        Me.Label6.Text = "x"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.Visible = False
        '
        'bMinus6
        '
        Me.bMinus6.BackColor = System.Drawing.Color.Transparent
        Me.bMinus6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.bMinus6.Enabled = False
        Me.bMinus6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bMinus6.ForeColor = System.Drawing.Color.Black
        Me.bMinus6.Location = New System.Drawing.Point(6, 98)
        Me.bMinus6.Margin = New System.Windows.Forms.Padding(0)
        Me.bMinus6.Name = "bMinus6"
        Me.bMinus6.Size = New System.Drawing.Size(42, 40)
        Me.bMinus6.TabIndex = 39
        Me.bMinus6.Text = "-"
        Me.bMinus6.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.bMinus6, "Zoom out")
        '
        'bPlus6
        '
        Me.bPlus6.BackColor = System.Drawing.Color.Transparent
        Me.bPlus6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.bPlus6.Enabled = False
        Me.bPlus6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bPlus6.ForeColor = System.Drawing.Color.Black
        Me.bPlus6.Location = New System.Drawing.Point(6, 52)
        Me.bPlus6.Margin = New System.Windows.Forms.Padding(0)
        Me.bPlus6.Name = "bPlus6"
        Me.bPlus6.Size = New System.Drawing.Size(42, 40)
        Me.bPlus6.TabIndex = 38
        Me.bPlus6.Text = "+"
        Me.bPlus6.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.bPlus6, "Zoom in")
        '
        'openImage6
        '
        Me.openImage6.BackColor = System.Drawing.Color.White
        Me.openImage6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.openImage6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.openImage6.Location = New System.Drawing.Point(6, 6)
        Me.openImage6.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.openImage6.Name = "openImage6"
        Me.openImage6.Size = New System.Drawing.Size(42, 40)
        Me.openImage6.TabIndex = 40
        Me.openImage6.Text = "..."
        Me.openImage6.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.openImage6, "Open an Image")
        '
        'PictureBox6
        '
        Me.PictureBox6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox6.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.PictureBox6.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox6.Margin = New System.Windows.Forms.Padding(6)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(300, 192)
        Me.PictureBox6.TabIndex = 0
        Me.PictureBox6.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox6, "Image 6")
        '
        'Panel5
        '
        Me.Panel5.AllowDrop = True
        Me.Panel5.Controls.Add(Me.zoom5)
        Me.Panel5.Controls.Add(Me.Label5)
        Me.Panel5.Controls.Add(Me.bMinus5)
        Me.Panel5.Controls.Add(Me.bPlus5)
        Me.Panel5.Controls.Add(Me.openImage5)
        Me.Panel5.Controls.Add(Me.PictureBox5)
        Me.Panel5.Enabled = False
        Me.Panel5.Location = New System.Drawing.Point(0, 408)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(6)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(300, 192)
        Me.Panel5.TabIndex = 41
        Me.Panel5.Visible = False
        '
        'zoom5
        '
        Me.zoom5.AutoSize = True
        Me.zoom5.BackColor = System.Drawing.Color.Black
        Me.zoom5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zoom5.ForeColor = System.Drawing.Color.PaleTurquoise
        Me.zoom5.Location = New System.Drawing.Point(78, 6)
        Me.zoom5.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.zoom5.Name = "zoom5"
        Me.zoom5.Padding = New System.Windows.Forms.Padding(2)
        Me.zoom5.Size = New System.Drawing.Size(30, 33)
        Me.zoom5.TabIndex = 37
        Me.zoom5.Text = "1"
        Me.zoom5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.zoom5.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Black
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.PaleTurquoise
        Me.Label5.Location = New System.Drawing.Point(56, 6)
        Me.Label5.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Padding = New System.Windows.Forms.Padding(2)
        Me.Label5.Size = New System.Drawing.Size(29, 33)
        Me.Label5.TabIndex = 42
        Me.Label5.Text = "x"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Visible = False
        '
        'bMinus5
        '
        Me.bMinus5.BackColor = System.Drawing.Color.Transparent
        Me.bMinus5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.bMinus5.Enabled = False
        Me.bMinus5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bMinus5.ForeColor = System.Drawing.Color.Black
        Me.bMinus5.Location = New System.Drawing.Point(6, 98)
        Me.bMinus5.Margin = New System.Windows.Forms.Padding(0)
        Me.bMinus5.Name = "bMinus5"
        Me.bMinus5.Size = New System.Drawing.Size(42, 40)
        Me.bMinus5.TabIndex = 39
        Me.bMinus5.Text = "-"
        Me.bMinus5.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.bMinus5, "Zoom out")
        '
        'bPlus5
        '
        Me.bPlus5.BackColor = System.Drawing.Color.Transparent
        Me.bPlus5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.bPlus5.Enabled = False
        Me.bPlus5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bPlus5.ForeColor = System.Drawing.Color.Black
        Me.bPlus5.Location = New System.Drawing.Point(6, 52)
        Me.bPlus5.Margin = New System.Windows.Forms.Padding(0)
        Me.bPlus5.Name = "bPlus5"
        Me.bPlus5.Size = New System.Drawing.Size(42, 40)
        Me.bPlus5.TabIndex = 38
        Me.bPlus5.Text = "+"
        Me.bPlus5.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.bPlus5, "Zoom in")
        '
        'openImage5
        '
        Me.openImage5.BackColor = System.Drawing.Color.White
        Me.openImage5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.openImage5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.openImage5.Location = New System.Drawing.Point(6, 6)
        Me.openImage5.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.openImage5.Name = "openImage5"
        Me.openImage5.Size = New System.Drawing.Size(42, 40)
        Me.openImage5.TabIndex = 40
        Me.openImage5.Text = "..."
        Me.openImage5.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.openImage5, "Open an Image")
        '
        'PictureBox5
        '
        Me.PictureBox5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox5.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.PictureBox5.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox5.Margin = New System.Windows.Forms.Padding(6)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(300, 192)
        Me.PictureBox5.TabIndex = 0
        Me.PictureBox5.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox5, "Image 5")
        '
        'Panel4
        '
        Me.Panel4.AllowDrop = True
        Me.Panel4.Controls.Add(Me.zoom4)
        Me.Panel4.Controls.Add(Me.Label4)
        Me.Panel4.Controls.Add(Me.bMinus4)
        Me.Panel4.Controls.Add(Me.bPlus4)
        Me.Panel4.Controls.Add(Me.openImage4)
        Me.Panel4.Controls.Add(Me.PictureBox4)
        Me.Panel4.Enabled = False
        Me.Panel4.Location = New System.Drawing.Point(312, 204)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(6)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(300, 192)
        Me.Panel4.TabIndex = 41
        Me.Panel4.Visible = False
        '
        'zoom4
        '
        Me.zoom4.AutoSize = True
        Me.zoom4.BackColor = System.Drawing.Color.Black
        Me.zoom4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zoom4.ForeColor = System.Drawing.Color.PaleTurquoise
        Me.zoom4.Location = New System.Drawing.Point(78, 6)
        Me.zoom4.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.zoom4.Name = "zoom4"
        Me.zoom4.Padding = New System.Windows.Forms.Padding(2)
        Me.zoom4.Size = New System.Drawing.Size(30, 33)
        Me.zoom4.TabIndex = 37
        Me.zoom4.Text = "1"
        Me.zoom4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.zoom4.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Black
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.PaleTurquoise
        Me.Label4.Location = New System.Drawing.Point(56, 6)
        Me.Label4.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Padding = New System.Windows.Forms.Padding(2)
        Me.Label4.Size = New System.Drawing.Size(29, 33)
        Me.Label4.TabIndex = 42
        Me.Label4.Text = "x"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Visible = False
        '
        'bMinus4
        '
        Me.bMinus4.BackColor = System.Drawing.Color.Transparent
        Me.bMinus4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.bMinus4.Enabled = False
        Me.bMinus4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bMinus4.ForeColor = System.Drawing.Color.Black
        Me.bMinus4.Location = New System.Drawing.Point(6, 98)
        Me.bMinus4.Margin = New System.Windows.Forms.Padding(0)
        Me.bMinus4.Name = "bMinus4"
        Me.bMinus4.Size = New System.Drawing.Size(42, 40)
        Me.bMinus4.TabIndex = 39
        Me.bMinus4.Text = "-"
        Me.bMinus4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.bMinus4, "Zoom out")
        '
        'bPlus4
        '
        Me.bPlus4.BackColor = System.Drawing.Color.Transparent
        Me.bPlus4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.bPlus4.Enabled = False
        Me.bPlus4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bPlus4.ForeColor = System.Drawing.Color.Black
        Me.bPlus4.Location = New System.Drawing.Point(6, 52)
        Me.bPlus4.Margin = New System.Windows.Forms.Padding(0)
        Me.bPlus4.Name = "bPlus4"
        Me.bPlus4.Size = New System.Drawing.Size(42, 40)
        Me.bPlus4.TabIndex = 38
        Me.bPlus4.Text = "+"
        Me.bPlus4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.bPlus4, "Zoom in")
        '
        'openImage4
        '
        Me.openImage4.BackColor = System.Drawing.Color.White
        Me.openImage4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.openImage4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.openImage4.Location = New System.Drawing.Point(6, 6)
        Me.openImage4.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.openImage4.Name = "openImage4"
        Me.openImage4.Size = New System.Drawing.Size(42, 40)
        Me.openImage4.TabIndex = 40
        Me.openImage4.Text = "..."
        Me.openImage4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.openImage4, "Open an Image")
        '
        'PictureBox4
        '
        Me.PictureBox4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox4.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.PictureBox4.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox4.Margin = New System.Windows.Forms.Padding(6)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(300, 192)
        Me.PictureBox4.TabIndex = 0
        Me.PictureBox4.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox4, "Image 4")
        '
        'Panel3
        '
        Me.Panel3.AllowDrop = True
        Me.Panel3.Controls.Add(Me.zoom3)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.bMinus3)
        Me.Panel3.Controls.Add(Me.bPlus3)
        Me.Panel3.Controls.Add(Me.openImage3)
        Me.Panel3.Controls.Add(Me.PictureBox3)
        Me.Panel3.Enabled = False
        Me.Panel3.Location = New System.Drawing.Point(0, 204)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(6)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(300, 192)
        Me.Panel3.TabIndex = 41
        Me.Panel3.Visible = False
        '
        'zoom3
        '
        Me.zoom3.AutoSize = True
        Me.zoom3.BackColor = System.Drawing.Color.Black
        Me.zoom3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zoom3.ForeColor = System.Drawing.Color.PaleTurquoise
        Me.zoom3.Location = New System.Drawing.Point(78, 6)
        Me.zoom3.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.zoom3.Name = "zoom3"
        Me.zoom3.Padding = New System.Windows.Forms.Padding(2)
        Me.zoom3.Size = New System.Drawing.Size(30, 33)
        Me.zoom3.TabIndex = 37
        Me.zoom3.Text = "1"
        Me.zoom3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.zoom3.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Black
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.PaleTurquoise
        Me.Label3.Location = New System.Drawing.Point(56, 6)
        Me.Label3.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Padding = New System.Windows.Forms.Padding(2)
        Me.Label3.Size = New System.Drawing.Size(29, 33)
        Me.Label3.TabIndex = 42
        Me.Label3.Text = "x"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Visible = False
        '
        'bMinus3
        '
        Me.bMinus3.BackColor = System.Drawing.Color.Transparent
        Me.bMinus3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.bMinus3.Enabled = False
        Me.bMinus3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bMinus3.ForeColor = System.Drawing.Color.Black
        Me.bMinus3.Location = New System.Drawing.Point(6, 98)
        Me.bMinus3.Margin = New System.Windows.Forms.Padding(0)
        Me.bMinus3.Name = "bMinus3"
        Me.bMinus3.Size = New System.Drawing.Size(42, 40)
        Me.bMinus3.TabIndex = 39
        Me.bMinus3.Text = "-"
        Me.bMinus3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.bMinus3, "Zoom out")
        '
        'bPlus3
        '
        Me.bPlus3.BackColor = System.Drawing.Color.Transparent
        Me.bPlus3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.bPlus3.Enabled = False
        Me.bPlus3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bPlus3.ForeColor = System.Drawing.Color.Black
        Me.bPlus3.Location = New System.Drawing.Point(6, 52)
        Me.bPlus3.Margin = New System.Windows.Forms.Padding(0)
        Me.bPlus3.Name = "bPlus3"
        Me.bPlus3.Size = New System.Drawing.Size(42, 40)
        Me.bPlus3.TabIndex = 38
        Me.bPlus3.Text = "+"
        Me.bPlus3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.bPlus3, "Zoom in")
        '
        'openImage3
        '
        Me.openImage3.BackColor = System.Drawing.Color.White
        Me.openImage3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.openImage3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.openImage3.Location = New System.Drawing.Point(6, 6)
        Me.openImage3.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.openImage3.Name = "openImage3"
        Me.openImage3.Size = New System.Drawing.Size(42, 40)
        Me.openImage3.TabIndex = 40
        Me.openImage3.Text = "..."
        Me.openImage3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.openImage3, "Open an Image")
        '
        'PictureBox3
        '
        Me.PictureBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox3.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.PictureBox3.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox3.Margin = New System.Windows.Forms.Padding(6)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(300, 192)
        Me.PictureBox3.TabIndex = 0
        Me.PictureBox3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox3, "Image 3")
        '
        'Panel2
        '
        Me.Panel2.AllowDrop = True
        Me.Panel2.Controls.Add(Me.zoom2)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.bMinus2)
        Me.Panel2.Controls.Add(Me.bPlus2)
        Me.Panel2.Controls.Add(Me.openImage2)
        Me.Panel2.Controls.Add(Me.PictureBox2)
        Me.Panel2.Enabled = False
        Me.Panel2.Location = New System.Drawing.Point(312, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(6)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(300, 192)
        Me.Panel2.TabIndex = 2
        Me.Panel2.Visible = False
        '
        'zoom2
        '
        Me.zoom2.AutoSize = True
        Me.zoom2.BackColor = System.Drawing.Color.Black
        Me.zoom2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zoom2.ForeColor = System.Drawing.Color.PaleTurquoise
        Me.zoom2.Location = New System.Drawing.Point(78, 6)
        Me.zoom2.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.zoom2.Name = "zoom2"
        Me.zoom2.Padding = New System.Windows.Forms.Padding(2)
        Me.zoom2.Size = New System.Drawing.Size(30, 33)
        Me.zoom2.TabIndex = 37
        Me.zoom2.Text = "1"
        Me.zoom2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.zoom2.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Black
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.PaleTurquoise
        Me.Label2.Location = New System.Drawing.Point(56, 6)
        Me.Label2.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(2)
        Me.Label2.Size = New System.Drawing.Size(29, 33)
        Me.Label2.TabIndex = 42
        Me.Label2.Text = "x"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Visible = False
        '
        'bMinus2
        '
        Me.bMinus2.BackColor = System.Drawing.Color.Transparent
        Me.bMinus2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.bMinus2.Enabled = False
        Me.bMinus2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bMinus2.ForeColor = System.Drawing.Color.Black
        Me.bMinus2.Location = New System.Drawing.Point(6, 98)
        Me.bMinus2.Margin = New System.Windows.Forms.Padding(0)
        Me.bMinus2.Name = "bMinus2"
        Me.bMinus2.Size = New System.Drawing.Size(42, 40)
        Me.bMinus2.TabIndex = 39
        Me.bMinus2.Text = "-"
        Me.bMinus2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.bMinus2, "Zoom out")
        '
        'bPlus2
        '
        Me.bPlus2.BackColor = System.Drawing.Color.Transparent
        Me.bPlus2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.bPlus2.Enabled = False
        Me.bPlus2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bPlus2.ForeColor = System.Drawing.Color.Black
        Me.bPlus2.Location = New System.Drawing.Point(6, 52)
        Me.bPlus2.Margin = New System.Windows.Forms.Padding(0)
        Me.bPlus2.Name = "bPlus2"
        Me.bPlus2.Size = New System.Drawing.Size(42, 40)
        Me.bPlus2.TabIndex = 38
        Me.bPlus2.Text = "+"
        Me.bPlus2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.bPlus2, "Zoom in")
        '
        'openImage2
        '
        Me.openImage2.BackColor = System.Drawing.Color.White
        Me.openImage2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.openImage2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.openImage2.Location = New System.Drawing.Point(6, 6)
        Me.openImage2.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.openImage2.Name = "openImage2"
        Me.openImage2.Size = New System.Drawing.Size(42, 40)
        Me.openImage2.TabIndex = 40
        Me.openImage2.Text = "..."
        Me.openImage2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.openImage2, "Open an Image")
        '
        'PictureBox2
        '
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.PictureBox2.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox2.Margin = New System.Windows.Forms.Padding(6)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(300, 192)
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox2, "Image 2")
        '
        'pageLabel
        '
        Me.pageLabel.AutoSize = True
        Me.pageLabel.BackColor = System.Drawing.Color.Transparent
        Me.pageLabel.Font = New System.Drawing.Font("Tahoma", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pageLabel.ForeColor = System.Drawing.Color.Gainsboro
        Me.pageLabel.Location = New System.Drawing.Point(0, 0)
        Me.pageLabel.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.pageLabel.Name = "pageLabel"
        Me.pageLabel.Size = New System.Drawing.Size(0, 154)
        Me.pageLabel.TabIndex = 52
        '
        'PrintDocument1
        '
        Me.PrintDocument1.DocumentName = "MiteZo Album"
        '
        'bUpdate
        '
        Me.bUpdate.AutoSize = True
        Me.bUpdate.BackColor = System.Drawing.Color.Transparent
        Me.bUpdate.FlatAppearance.BorderSize = 0
        Me.bUpdate.FlatAppearance.CheckedBackColor = System.Drawing.Color.WhiteSmoke
        Me.bUpdate.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Orange
        Me.bUpdate.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.bUpdate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bUpdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bUpdate.Location = New System.Drawing.Point(400, 17)
        Me.bUpdate.Margin = New System.Windows.Forms.Padding(2)
        Me.bUpdate.Name = "bUpdate"
        Me.bUpdate.Size = New System.Drawing.Size(131, 44)
        Me.bUpdate.TabIndex = 8
        Me.bUpdate.Text = "UPDATE"
        Me.ToolTip1.SetToolTip(Me.bUpdate, "Download new Templates")
        Me.bUpdate.UseVisualStyleBackColor = False
        '
        'bPrintP
        '
        Me.bPrintP.AutoSize = True
        Me.bPrintP.BackColor = System.Drawing.Color.Transparent
        Me.bPrintP.FlatAppearance.BorderSize = 0
        Me.bPrintP.FlatAppearance.CheckedBackColor = System.Drawing.Color.WhiteSmoke
        Me.bPrintP.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Orange
        Me.bPrintP.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.bPrintP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bPrintP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bPrintP.Location = New System.Drawing.Point(134, 17)
        Me.bPrintP.Margin = New System.Windows.Forms.Padding(2)
        Me.bPrintP.Name = "bPrintP"
        Me.bPrintP.Size = New System.Drawing.Size(134, 44)
        Me.bPrintP.TabIndex = 3
        Me.bPrintP.Text = "PREVIEW"
        Me.ToolTip1.SetToolTip(Me.bPrintP, "Print preview")
        Me.bPrintP.UseVisualStyleBackColor = False
        '
        'bBkg
        '
        Me.bBkg.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bBkg.AutoSize = True
        Me.bBkg.BackColor = System.Drawing.Color.Transparent
        Me.bBkg.FlatAppearance.BorderSize = 0
        Me.bBkg.FlatAppearance.CheckedBackColor = System.Drawing.Color.WhiteSmoke
        Me.bBkg.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Orange
        Me.bBkg.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.bBkg.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bBkg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bBkg.Location = New System.Drawing.Point(920, 17)
        Me.bBkg.Margin = New System.Windows.Forms.Padding(2)
        Me.bBkg.Name = "bBkg"
        Me.bBkg.Size = New System.Drawing.Size(88, 44)
        Me.bBkg.TabIndex = 4
        Me.bBkg.Text = "BKG"
        Me.ToolTip1.SetToolTip(Me.bBkg, "Open background image")
        Me.bBkg.UseVisualStyleBackColor = False
        '
        'bSaveAs
        '
        Me.bSaveAs.AutoSize = True
        Me.bSaveAs.BackColor = System.Drawing.Color.Transparent
        Me.bSaveAs.FlatAppearance.BorderSize = 0
        Me.bSaveAs.FlatAppearance.CheckedBackColor = System.Drawing.Color.WhiteSmoke
        Me.bSaveAs.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Orange
        Me.bSaveAs.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.bSaveAs.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bSaveAs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bSaveAs.Location = New System.Drawing.Point(272, 17)
        Me.bSaveAs.Margin = New System.Windows.Forms.Padding(2)
        Me.bSaveAs.Name = "bSaveAs"
        Me.bSaveAs.Size = New System.Drawing.Size(124, 44)
        Me.bSaveAs.TabIndex = 4
        Me.bSaveAs.Text = "SAVE AS"
        Me.ToolTip1.SetToolTip(Me.bSaveAs, "Save as *.png image")
        Me.bSaveAs.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "Image files|*.jpg;*.png;*.bmp;*.gif"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.PrintDocument1
        Me.PrintDialog1.UseEXDialog = True
        '
        'pageScroller
        '
        Me.pageScroller.AutoScroll = True
        Me.pageScroller.Controls.Add(Me.printPage)
        Me.pageScroller.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pageScroller.Location = New System.Drawing.Point(558, 81)
        Me.pageScroller.Margin = New System.Windows.Forms.Padding(6)
        Me.pageScroller.Name = "pageScroller"
        Me.pageScroller.Padding = New System.Windows.Forms.Padding(12)
        Me.pageScroller.Size = New System.Drawing.Size(850, 1207)
        Me.pageScroller.TabIndex = 53
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.status1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 1288)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(2, 0, 28, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(1408, 22)
        Me.StatusStrip1.TabIndex = 54
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'status1
        '
        Me.status1.BackColor = System.Drawing.SystemColors.Control
        Me.status1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.status1.Name = "status1"
        Me.status1.Size = New System.Drawing.Size(0, 17)
        '
        'bkgMode
        '
        Me.bkgMode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bkgMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.bkgMode.FormattingEnabled = True
        Me.bkgMode.ItemHeight = 25
        Me.bkgMode.Items.AddRange(New Object() {"Normal", "Title", "Center", "Strech", "Zoom", "No Background"})
        Me.bkgMode.Location = New System.Drawing.Point(1146, 19)
        Me.bkgMode.Margin = New System.Windows.Forms.Padding(1)
        Me.bkgMode.Name = "bkgMode"
        Me.bkgMode.Size = New System.Drawing.Size(224, 33)
        Me.bkgMode.TabIndex = 0
        '
        'toolbar
        '
        Me.toolbar.BackColor = System.Drawing.Color.MediumTurquoise
        Me.toolbar.Controls.Add(Me.bBkg)
        Me.toolbar.Controls.Add(Me.bPrintP)
        Me.toolbar.Controls.Add(Me.bkgMode)
        Me.toolbar.Controls.Add(Me.bPrint)
        Me.toolbar.Controls.Add(Me.bUpdate)
        Me.toolbar.Controls.Add(Me.bSaveAs)
        Me.toolbar.Controls.Add(Me.LabelBackIma)
        Me.toolbar.Controls.Add(Me.bkgModeLabel)
        Me.toolbar.Dock = System.Windows.Forms.DockStyle.Top
        Me.toolbar.Location = New System.Drawing.Point(0, 0)
        Me.toolbar.Margin = New System.Windows.Forms.Padding(6)
        Me.toolbar.Name = "toolbar"
        Me.toolbar.Size = New System.Drawing.Size(1408, 81)
        Me.toolbar.TabIndex = 55
        '
        'bPrint
        '
        Me.bPrint.AutoSize = True
        Me.bPrint.BackColor = System.Drawing.Color.Transparent
        Me.bPrint.FlatAppearance.BorderSize = 0
        Me.bPrint.FlatAppearance.CheckedBackColor = System.Drawing.Color.WhiteSmoke
        Me.bPrint.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Orange
        Me.bPrint.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.bPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bPrint.Location = New System.Drawing.Point(16, 17)
        Me.bPrint.Margin = New System.Windows.Forms.Padding(2)
        Me.bPrint.Name = "bPrint"
        Me.bPrint.Size = New System.Drawing.Size(114, 44)
        Me.bPrint.TabIndex = 2
        Me.bPrint.Text = "PRINT"
        Me.bPrint.UseVisualStyleBackColor = False
        '
        'LabelBackIma
        '
        Me.LabelBackIma.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelBackIma.Location = New System.Drawing.Point(1344, 19)
        Me.LabelBackIma.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.LabelBackIma.Name = "LabelBackIma"
        Me.LabelBackIma.Size = New System.Drawing.Size(44, 42)
        Me.LabelBackIma.TabIndex = 9
        Me.LabelBackIma.Visible = False
        '
        'bkgModeLabel
        '
        Me.bkgModeLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bkgModeLabel.ForeColor = System.Drawing.Color.White
        Me.bkgModeLabel.Location = New System.Drawing.Point(1000, 21)
        Me.bkgModeLabel.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.bkgModeLabel.Name = "bkgModeLabel"
        Me.bkgModeLabel.Size = New System.Drawing.Size(142, 37)
        Me.bkgModeLabel.TabIndex = 1
        Me.bkgModeLabel.Text = "Bkg mode:"
        Me.bkgModeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Album
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 25.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(1408, 1310)
        Me.Controls.Add(Me.pageScroller)
        Me.Controls.Add(Me.backPanel)
        Me.Controls.Add(Me.toolbar)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(6)
        Me.MinimumSize = New System.Drawing.Size(1180, 704)
        Me.Name = "Album"
        Me.Text = "MiteZo - www.obrilin.example"
        Me.backPanel.ResumeLayout(False)
        Me.printPage.ResumeLayout(False)
        Me.printPage.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageScroller.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.toolbar.ResumeLayout(False)
        Me.toolbar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
