Partial Class Form1
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.DataGridView1_1 = New System.Windows.Forms.DataGridView()
        Me.DataGridView1_0 = New System.Windows.Forms.DataGridView()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Button1_1 = New System.Windows.Forms.Button()
        Me.Button1_0 = New System.Windows.Forms.Button()
        Me.TextBox1_14 = New System.Windows.Forms.TextBox()
        Me.TextBox1_13 = New System.Windows.Forms.TextBox()
        Me.TextBox1_11 = New System.Windows.Forms.TextBox()
        Me.TextBox1_10 = New System.Windows.Forms.TextBox()
        Me.TextBox1_12 = New System.Windows.Forms.TextBox()
        Me.TextBox1_0 = New System.Windows.Forms.TextBox()
        Me.TextBox1_9 = New System.Windows.Forms.TextBox()
        Me.TextBox1_8 = New System.Windows.Forms.TextBox()
        Me.TextBox1_7 = New System.Windows.Forms.TextBox()
        Me.TextBox1_6 = New System.Windows.Forms.TextBox()
        Me.TextBox1_5 = New System.Windows.Forms.TextBox()
        Me.TextBox1_4 = New System.Windows.Forms.TextBox()
        Me.TextBox1_3 = New System.Windows.Forms.TextBox()
        Me.TextBox1_2 = New System.Windows.Forms.TextBox()
        Me.TextBox1_1 = New System.Windows.Forms.TextBox()
        Me.Label1_16 = New System.Windows.Forms.Label()
        Me.Label1_15 = New System.Windows.Forms.Label()
        Me.Label1_9 = New System.Windows.Forms.Label()
        Me.Label1_8 = New System.Windows.Forms.Label()
        Me.Label1_7 = New System.Windows.Forms.Label()
        Me.Label1_6 = New System.Windows.Forms.Label()
        Me.Label1_5 = New System.Windows.Forms.Label()
        Me.Label1_4 = New System.Windows.Forms.Label()
        Me.Label1_3 = New System.Windows.Forms.Label()
        Me.Label1_2 = New System.Windows.Forms.Label()
        Me.Label1_1 = New System.Windows.Forms.Label()
        Me.Label_Tax = New System.Windows.Forms.Label()
        Me.Label_Key = New System.Windows.Forms.Label()
        Me.Label1_0 = New System.Windows.Forms.Label()
        Me.Label1_11 = New System.Windows.Forms.Label()
        Me.Label1_14 = New System.Windows.Forms.Label()
        Me.Label1_10 = New System.Windows.Forms.Label()
        Me.Label1_13 = New System.Windows.Forms.Label()
        Me.Label1_12 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridView1_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1_0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.DataGridView1_1)
        Me.GroupBox1.Controls.Add(Me.DataGridView1_0)
        Me.GroupBox1.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox1.Controls.Add(Me.Button1_1)
        Me.GroupBox1.Controls.Add(Me.Button1_0)
        Me.GroupBox1.Controls.Add(Me.TextBox1_14)
        Me.GroupBox1.Controls.Add(Me.TextBox1_13)
        Me.GroupBox1.Controls.Add(Me.TextBox1_11)
        Me.GroupBox1.Controls.Add(Me.TextBox1_10)
        Me.GroupBox1.Controls.Add(Me.TextBox1_12)
        Me.GroupBox1.Controls.Add(Me.TextBox1_0)
        Me.GroupBox1.Controls.Add(Me.TextBox1_9)
        Me.GroupBox1.Controls.Add(Me.TextBox1_8)
        Me.GroupBox1.Controls.Add(Me.TextBox1_7)
        Me.GroupBox1.Controls.Add(Me.TextBox1_6)
        Me.GroupBox1.Controls.Add(Me.TextBox1_5)
        Me.GroupBox1.Controls.Add(Me.TextBox1_4)
        Me.GroupBox1.Controls.Add(Me.TextBox1_3)
        Me.GroupBox1.Controls.Add(Me.TextBox1_2)
        Me.GroupBox1.Controls.Add(Me.TextBox1_1)
        Me.GroupBox1.Controls.Add(Me.Label1_16)
        Me.GroupBox1.Controls.Add(Me.Label1_15)
        Me.GroupBox1.Controls.Add(Me.Label1_9)
        Me.GroupBox1.Controls.Add(Me.Label1_8)
        Me.GroupBox1.Controls.Add(Me.Label1_7)
        Me.GroupBox1.Controls.Add(Me.Label1_6)
        Me.GroupBox1.Controls.Add(Me.Label1_5)
        Me.GroupBox1.Controls.Add(Me.Label1_4)
        Me.GroupBox1.Controls.Add(Me.Label1_3)
        Me.GroupBox1.Controls.Add(Me.Label1_2)
        Me.GroupBox1.Controls.Add(Me.Label1_1)
        Me.GroupBox1.Controls.Add(Me.Label_Tax)
        Me.GroupBox1.Controls.Add(Me.Label_Key)
        Me.GroupBox1.Controls.Add(Me.Label1_0)
        Me.GroupBox1.Controls.Add(Me.Label1_11)
        Me.GroupBox1.Controls.Add(Me.Label1_14)
        Me.GroupBox1.Controls.Add(Me.Label1_10)
        Me.GroupBox1.Controls.Add(Me.Label1_13)
        Me.GroupBox1.Controls.Add(Me.Label1_12)
        Me.GroupBox1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(20, 30)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(660, 500)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        '
        'DataGridView1_1
        '
        Me.DataGridView1_1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView1_1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1_1.Location = New System.Drawing.Point(60, 430)
        Me.DataGridView1_1.Name = "DataGridView1_1"
        Me.DataGridView1_1.RowTemplate.Height = 21
        Me.DataGridView1_1.Size = New System.Drawing.Size(580, 60)
        Me.DataGridView1_1.TabIndex = 4
        Me.DataGridView1_1.Visible = False
        '
        'DataGridView1_0
        '
        Me.DataGridView1_0.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView1_0.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1_0.Location = New System.Drawing.Point(60, 295)
        Me.DataGridView1_0.Name = "DataGridView1_0"
        Me.DataGridView1_0.RowTemplate.Height = 21
        Me.DataGridView1_0.Size = New System.Drawing.Size(580, 110)
        Me.DataGridView1_0.TabIndex = 4
        Me.DataGridView1_0.Visible = False
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DateTimePicker1.Location = New System.Drawing.Point(60, 15)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(180, 23)
        Me.DateTimePicker1.TabIndex = 1
        Me.DateTimePicker1.Visible = False
        '
        'Button1_1
        '
        Me.Button1_1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button1_1.Location = New System.Drawing.Point(550, 55)
        Me.Button1_1.Name = "Button1_1"
        Me.Button1_1.Size = New System.Drawing.Size(80, 30)
        Me.Button1_1.TabIndex = 9
        Me.Button1_1.Text = "ｷｬﾝｾﾙ"
        Me.Button1_1.UseVisualStyleBackColor = True
        Me.Button1_1.Visible = False
        '
        'Button1_0
        '
        Me.Button1_0.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button1_0.Location = New System.Drawing.Point(550, 15)
        Me.Button1_0.Name = "Button1_0"
        Me.Button1_0.Size = New System.Drawing.Size(80, 30)
        Me.Button1_0.TabIndex = 8
        Me.Button1_0.Text = "登録"
        Me.Button1_0.UseVisualStyleBackColor = True
        Me.Button1_0.Visible = False
        '
        'TextBox1_14
        '
        Me.TextBox1_14.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox1_14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1_14.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox1_14.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox1_14.Location = New System.Drawing.Point(520, 270)
        Me.TextBox1_14.MaxLength = 20
        Me.TextBox1_14.Name = "TextBox1_14"
        Me.TextBox1_14.ReadOnly = True
        Me.TextBox1_14.Size = New System.Drawing.Size(100, 19)
        Me.TextBox1_14.TabIndex = 7
        Me.TextBox1_14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBox1_14.Visible = False
        '
        'TextBox1_13
        '
        Me.TextBox1_13.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox1_13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1_13.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox1_13.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox1_13.Location = New System.Drawing.Point(520, 245)
        Me.TextBox1_13.MaxLength = 20
        Me.TextBox1_13.Name = "TextBox1_13"
        Me.TextBox1_13.ReadOnly = True
        Me.TextBox1_13.Size = New System.Drawing.Size(100, 19)
        Me.TextBox1_13.TabIndex = 6
        Me.TextBox1_13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBox1_13.Visible = False
        '
        'TextBox1_11
        '
        Me.TextBox1_11.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox1_11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1_11.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox1_11.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox1_11.Location = New System.Drawing.Point(520, 195)
        Me.TextBox1_11.MaxLength = 20
        Me.TextBox1_11.Name = "TextBox1_11"
        Me.TextBox1_11.ReadOnly = True
        Me.TextBox1_11.Size = New System.Drawing.Size(100, 19)
        Me.TextBox1_11.TabIndex = 5
        Me.TextBox1_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBox1_11.Visible = False
        '
        'TextBox1_10
        '
        Me.TextBox1_10.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox1_10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1_10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox1_10.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox1_10.Location = New System.Drawing.Point(520, 170)
        Me.TextBox1_10.MaxLength = 20
        Me.TextBox1_10.Name = "TextBox1_10"
        Me.TextBox1_10.ReadOnly = True
        Me.TextBox1_10.Size = New System.Drawing.Size(100, 19)
        Me.TextBox1_10.TabIndex = 5
        Me.TextBox1_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBox1_10.Visible = False
        '
        'TextBox1_12
        '
        Me.TextBox1_12.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox1_12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1_12.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox1_12.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox1_12.Location = New System.Drawing.Point(520, 220)
        Me.TextBox1_12.MaxLength = 20
        Me.TextBox1_12.Name = "TextBox1_12"
        Me.TextBox1_12.ReadOnly = True
        Me.TextBox1_12.Size = New System.Drawing.Size(100, 19)
        Me.TextBox1_12.TabIndex = 5
        Me.TextBox1_12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBox1_12.Visible = False
        '
        'TextBox1_0
        '
        Me.TextBox1_0.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox1_0.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox1_0.Location = New System.Drawing.Point(60, 45)
        Me.TextBox1_0.MaxLength = 20
        Me.TextBox1_0.Name = "TextBox1_0"
        Me.TextBox1_0.Size = New System.Drawing.Size(250, 19)
        Me.TextBox1_0.TabIndex = 2
        Me.TextBox1_0.Visible = False
        '
        'TextBox1_9
        '
        Me.TextBox1_9.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox1_9.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextBox1_9.Location = New System.Drawing.Point(60, 270)
        Me.TextBox1_9.MaxLength = 20
        Me.TextBox1_9.Multiline = True
        Me.TextBox1_9.Name = "TextBox1_9"
        Me.TextBox1_9.Size = New System.Drawing.Size(250, 20)
        Me.TextBox1_9.TabIndex = 3
        Me.TextBox1_9.Visible = False
        '
        'TextBox1_8
        '
        Me.TextBox1_8.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox1_8.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextBox1_8.Location = New System.Drawing.Point(60, 245)
        Me.TextBox1_8.MaxLength = 20
        Me.TextBox1_8.Multiline = True
        Me.TextBox1_8.Name = "TextBox1_8"
        Me.TextBox1_8.Size = New System.Drawing.Size(250, 20)
        Me.TextBox1_8.TabIndex = 3
        Me.TextBox1_8.Visible = False
        '
        'TextBox1_7
        '
        Me.TextBox1_7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox1_7.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextBox1_7.Location = New System.Drawing.Point(60, 220)
        Me.TextBox1_7.MaxLength = 20
        Me.TextBox1_7.Multiline = True
        Me.TextBox1_7.Name = "TextBox1_7"
        Me.TextBox1_7.Size = New System.Drawing.Size(250, 20)
        Me.TextBox1_7.TabIndex = 3
        Me.TextBox1_7.Visible = False
        '
        'TextBox1_6
        '
        Me.TextBox1_6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox1_6.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextBox1_6.Location = New System.Drawing.Point(60, 195)
        Me.TextBox1_6.MaxLength = 20
        Me.TextBox1_6.Multiline = True
        Me.TextBox1_6.Name = "TextBox1_6"
        Me.TextBox1_6.Size = New System.Drawing.Size(250, 20)
        Me.TextBox1_6.TabIndex = 3
        Me.TextBox1_6.Visible = False
        '
        'TextBox1_5
        '
        Me.TextBox1_5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox1_5.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextBox1_5.Location = New System.Drawing.Point(60, 170)
        Me.TextBox1_5.MaxLength = 20
        Me.TextBox1_5.Multiline = True
        Me.TextBox1_5.Name = "TextBox1_5"
        Me.TextBox1_5.Size = New System.Drawing.Size(250, 20)
        Me.TextBox1_5.TabIndex = 3
        Me.TextBox1_5.Visible = False
        '
        'TextBox1_4
        '
        Me.TextBox1_4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox1_4.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextBox1_4.Location = New System.Drawing.Point(60, 145)
        Me.TextBox1_4.MaxLength = 20
        Me.TextBox1_4.Multiline = True
        Me.TextBox1_4.Name = "TextBox1_4"
        Me.TextBox1_4.Size = New System.Drawing.Size(250, 20)
        Me.TextBox1_4.TabIndex = 3
        Me.TextBox1_4.Visible = False
        '
        'TextBox1_3
        '
        Me.TextBox1_3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox1_3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextBox1_3.Location = New System.Drawing.Point(60, 120)
        Me.TextBox1_3.MaxLength = 20
        Me.TextBox1_3.Multiline = True
        Me.TextBox1_3.Name = "TextBox1_3"
        Me.TextBox1_3.Size = New System.Drawing.Size(250, 20)
        Me.TextBox1_3.TabIndex = 3
        Me.TextBox1_3.Visible = False
        '
        'TextBox1_2
        '
        Me.TextBox1_2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox1_2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextBox1_2.Location = New System.Drawing.Point(60, 95)
        Me.TextBox1_2.MaxLength = 20
        Me.TextBox1_2.Multiline = True
        Me.TextBox1_2.Name = "TextBox1_2"
        Me.TextBox1_2.Size = New System.Drawing.Size(250, 20)
        Me.TextBox1_2.TabIndex = 3
        Me.TextBox1_2.Visible = False
        '
        'TextBox1_1
        '
        Me.TextBox1_1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox1_1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextBox1_1.Location = New System.Drawing.Point(60, 70)
        Me.TextBox1_1.MaxLength = 20
        Me.TextBox1_1.Multiline = True
        Me.TextBox1_1.Name = "TextBox1_1"
        Me.TextBox1_1.Size = New System.Drawing.Size(250, 20)
        Me.TextBox1_1.TabIndex = 3
        Me.TextBox1_1.Visible = False
        '
        'Label1_16
        '
        Me.Label1_16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1_16.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1_16.Location = New System.Drawing.Point(10, 430)
        Me.Label1_16.Name = "Label1_16"
        Me.Label1_16.Size = New System.Drawing.Size(45, 20)
        Me.Label1_16.TabIndex = 0
        Me.Label1_16.Text = "備考"
        Me.Label1_16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_16.Visible = False
        '
        'Label1_15
        '
        Me.Label1_15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1_15.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1_15.Location = New System.Drawing.Point(10, 295)
        Me.Label1_15.Name = "Label1_15"
        Me.Label1_15.Size = New System.Drawing.Size(45, 20)
        Me.Label1_15.TabIndex = 0
        Me.Label1_15.Text = "詳細"
        Me.Label1_15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_15.Visible = False
        '
        'Label1_9
        '
        Me.Label1_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1_9.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1_9.Location = New System.Drawing.Point(10, 270)
        Me.Label1_9.Name = "Label1_9"
        Me.Label1_9.Size = New System.Drawing.Size(45, 20)
        Me.Label1_9.TabIndex = 0
        Me.Label1_9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_9.Visible = False
        '
        'Label1_8
        '
        Me.Label1_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1_8.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1_8.Location = New System.Drawing.Point(10, 245)
        Me.Label1_8.Name = "Label1_8"
        Me.Label1_8.Size = New System.Drawing.Size(45, 20)
        Me.Label1_8.TabIndex = 0
        Me.Label1_8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_8.Visible = False
        '
        'Label1_7
        '
        Me.Label1_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1_7.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1_7.Location = New System.Drawing.Point(10, 220)
        Me.Label1_7.Name = "Label1_7"
        Me.Label1_7.Size = New System.Drawing.Size(45, 20)
        Me.Label1_7.TabIndex = 0
        Me.Label1_7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_7.Visible = False
        '
        'Label1_6
        '
        Me.Label1_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1_6.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1_6.Location = New System.Drawing.Point(10, 195)
        Me.Label1_6.Name = "Label1_6"
        Me.Label1_6.Size = New System.Drawing.Size(45, 20)
        Me.Label1_6.TabIndex = 0
        Me.Label1_6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_6.Visible = False
        '
        'Label1_5
        '
        Me.Label1_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1_5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1_5.Location = New System.Drawing.Point(10, 170)
        Me.Label1_5.Name = "Label1_5"
        Me.Label1_5.Size = New System.Drawing.Size(45, 20)
        Me.Label1_5.TabIndex = 0
        Me.Label1_5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_5.Visible = False
        '
        'Label1_4
        '
        Me.Label1_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1_4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1_4.Location = New System.Drawing.Point(10, 145)
        Me.Label1_4.Name = "Label1_4"
        Me.Label1_4.Size = New System.Drawing.Size(45, 20)
        Me.Label1_4.TabIndex = 0
        Me.Label1_4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_4.Visible = False
        '
        'Label1_3
        '
        Me.Label1_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1_3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1_3.Location = New System.Drawing.Point(10, 120)
        Me.Label1_3.Name = "Label1_3"
        Me.Label1_3.Size = New System.Drawing.Size(45, 20)
        Me.Label1_3.TabIndex = 0
        Me.Label1_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_3.Visible = False
        '
        'Label1_2
        '
        Me.Label1_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1_2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1_2.Location = New System.Drawing.Point(10, 95)
        Me.Label1_2.Name = "Label1_2"
        Me.Label1_2.Size = New System.Drawing.Size(45, 20)
        Me.Label1_2.TabIndex = 0
        Me.Label1_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_2.Visible = False
        '
        'Label1_1
        '
        Me.Label1_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1_1.Location = New System.Drawing.Point(10, 70)
        Me.Label1_1.Name = "Label1_1"
        Me.Label1_1.Size = New System.Drawing.Size(45, 20)
        Me.Label1_1.TabIndex = 0
        Me.Label1_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_1.Visible = False
        '
        'Label_Tax
        '
        Me.Label_Tax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Tax.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Tax.Location = New System.Drawing.Point(246, 15)
        Me.Label_Tax.Name = "Label_Tax"
        Me.Label_Tax.Size = New System.Drawing.Size(45, 20)
        Me.Label_Tax.TabIndex = 0
        Me.Label_Tax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label_Tax.Visible = False
        '
        'Label_Key
        '
        Me.Label_Key.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Key.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Key.Location = New System.Drawing.Point(10, 15)
        Me.Label_Key.Name = "Label_Key"
        Me.Label_Key.Size = New System.Drawing.Size(45, 20)
        Me.Label_Key.TabIndex = 0
        Me.Label_Key.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label_Key.Visible = False
        '
        'Label1_0
        '
        Me.Label1_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1_0.Location = New System.Drawing.Point(10, 45)
        Me.Label1_0.Name = "Label1_0"
        Me.Label1_0.Size = New System.Drawing.Size(45, 20)
        Me.Label1_0.TabIndex = 0
        Me.Label1_0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_0.Visible = False
        '
        'Label1_11
        '
        Me.Label1_11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1_11.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1_11.Location = New System.Drawing.Point(430, 195)
        Me.Label1_11.Name = "Label1_11"
        Me.Label1_11.Size = New System.Drawing.Size(85, 20)
        Me.Label1_11.TabIndex = 0
        Me.Label1_11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_11.Visible = False
        '
        'Label1_14
        '
        Me.Label1_14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1_14.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1_14.Location = New System.Drawing.Point(430, 270)
        Me.Label1_14.Name = "Label1_14"
        Me.Label1_14.Size = New System.Drawing.Size(85, 20)
        Me.Label1_14.TabIndex = 0
        Me.Label1_14.Text = "消費税率 (%) "
        Me.Label1_14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_14.Visible = False
        '
        'Label1_10
        '
        Me.Label1_10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1_10.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1_10.Location = New System.Drawing.Point(430, 170)
        Me.Label1_10.Name = "Label1_10"
        Me.Label1_10.Size = New System.Drawing.Size(85, 20)
        Me.Label1_10.TabIndex = 0
        Me.Label1_10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_10.Visible = False
        '
        'Label1_13
        '
        Me.Label1_13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1_13.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1_13.Location = New System.Drawing.Point(430, 245)
        Me.Label1_13.Name = "Label1_13"
        Me.Label1_13.Size = New System.Drawing.Size(85, 20)
        Me.Label1_13.TabIndex = 0
        Me.Label1_13.Text = "消費税"
        Me.Label1_13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_13.Visible = False
        '
        'Label1_12
        '
        Me.Label1_12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1_12.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1_12.Location = New System.Drawing.Point(430, 220)
        Me.Label1_12.Name = "Label1_12"
        Me.Label1_12.Size = New System.Drawing.Size(85, 20)
        Me.Label1_12.TabIndex = 0
        Me.Label1_12.Text = "詳細合計"
        Me.Label1_12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_12.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(700, 24)
        Me.MenuStrip1.TabIndex = 6
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(700, 550)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "706, 579"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DataGridView1_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1_0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
