<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form9
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form9))
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.ComboBox9_9 = New System.Windows.Forms.ComboBox()
        Me.ComboBox9_8 = New System.Windows.Forms.ComboBox()
        Me.ComboBox9_7 = New System.Windows.Forms.ComboBox()
        Me.ComboBox9_6 = New System.Windows.Forms.ComboBox()
        Me.ComboBox9_5 = New System.Windows.Forms.ComboBox()
        Me.ComboBox9_4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox9_3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox9_2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox9_1 = New System.Windows.Forms.ComboBox()
        Me.CheckBox9_9 = New System.Windows.Forms.CheckBox()
        Me.ComboBox9_0 = New System.Windows.Forms.ComboBox()
        Me.CheckBox9_8 = New System.Windows.Forms.CheckBox()
        Me.CheckBox9_7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox9_6 = New System.Windows.Forms.CheckBox()
        Me.CheckBox9_5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox9_4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox9_3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox9_2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox9_1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox9_0 = New System.Windows.Forms.CheckBox()
        Me.Button9_1 = New System.Windows.Forms.Button()
        Me.TextBox9_9 = New System.Windows.Forms.TextBox()
        Me.Button9_0 = New System.Windows.Forms.Button()
        Me.TextBox9_8 = New System.Windows.Forms.TextBox()
        Me.TextBox9_7 = New System.Windows.Forms.TextBox()
        Me.TextBox9_6 = New System.Windows.Forms.TextBox()
        Me.TextBox9_5 = New System.Windows.Forms.TextBox()
        Me.TextBox9_4 = New System.Windows.Forms.TextBox()
        Me.TextBox9_3 = New System.Windows.Forms.TextBox()
        Me.Label9_2 = New System.Windows.Forms.Label()
        Me.Label9_1 = New System.Windows.Forms.Label()
        Me.TextBox9_2 = New System.Windows.Forms.TextBox()
        Me.TextBox9_1 = New System.Windows.Forms.TextBox()
        Me.TextBox9_0 = New System.Windows.Forms.TextBox()
        Me.Label9_0 = New System.Windows.Forms.Label()
        Me.MenuStrip9 = New System.Windows.Forms.MenuStrip()
        Me.GroupBox9.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox9
        '
        Me.GroupBox9.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox9.Controls.Add(Me.ComboBox9_9)
        Me.GroupBox9.Controls.Add(Me.ComboBox9_8)
        Me.GroupBox9.Controls.Add(Me.ComboBox9_7)
        Me.GroupBox9.Controls.Add(Me.ComboBox9_6)
        Me.GroupBox9.Controls.Add(Me.ComboBox9_5)
        Me.GroupBox9.Controls.Add(Me.ComboBox9_4)
        Me.GroupBox9.Controls.Add(Me.ComboBox9_3)
        Me.GroupBox9.Controls.Add(Me.ComboBox9_2)
        Me.GroupBox9.Controls.Add(Me.ComboBox9_1)
        Me.GroupBox9.Controls.Add(Me.CheckBox9_9)
        Me.GroupBox9.Controls.Add(Me.ComboBox9_0)
        Me.GroupBox9.Controls.Add(Me.CheckBox9_8)
        Me.GroupBox9.Controls.Add(Me.CheckBox9_7)
        Me.GroupBox9.Controls.Add(Me.CheckBox9_6)
        Me.GroupBox9.Controls.Add(Me.CheckBox9_5)
        Me.GroupBox9.Controls.Add(Me.CheckBox9_4)
        Me.GroupBox9.Controls.Add(Me.CheckBox9_3)
        Me.GroupBox9.Controls.Add(Me.CheckBox9_2)
        Me.GroupBox9.Controls.Add(Me.CheckBox9_1)
        Me.GroupBox9.Controls.Add(Me.CheckBox9_0)
        Me.GroupBox9.Controls.Add(Me.Button9_1)
        Me.GroupBox9.Controls.Add(Me.TextBox9_9)
        Me.GroupBox9.Controls.Add(Me.Button9_0)
        Me.GroupBox9.Controls.Add(Me.TextBox9_8)
        Me.GroupBox9.Controls.Add(Me.TextBox9_7)
        Me.GroupBox9.Controls.Add(Me.TextBox9_6)
        Me.GroupBox9.Controls.Add(Me.TextBox9_5)
        Me.GroupBox9.Controls.Add(Me.TextBox9_4)
        Me.GroupBox9.Controls.Add(Me.TextBox9_3)
        Me.GroupBox9.Controls.Add(Me.Label9_2)
        Me.GroupBox9.Controls.Add(Me.Label9_1)
        Me.GroupBox9.Controls.Add(Me.TextBox9_2)
        Me.GroupBox9.Controls.Add(Me.TextBox9_1)
        Me.GroupBox9.Controls.Add(Me.TextBox9_0)
        Me.GroupBox9.Controls.Add(Me.Label9_0)
        Me.GroupBox9.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox9.Location = New System.Drawing.Point(20, 40)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(650, 450)
        Me.GroupBox9.TabIndex = 6
        Me.GroupBox9.TabStop = False
        '
        'ComboBox9_9
        '
        Me.ComboBox9_9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox9_9.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox9_9.FormattingEnabled = True
        Me.ComboBox9_9.Location = New System.Drawing.Point(470, 400)
        Me.ComboBox9_9.Name = "ComboBox9_9"
        Me.ComboBox9_9.Size = New System.Drawing.Size(45, 27)
        Me.ComboBox9_9.TabIndex = 20
        '
        'ComboBox9_8
        '
        Me.ComboBox9_8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox9_8.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox9_8.FormattingEnabled = True
        Me.ComboBox9_8.Location = New System.Drawing.Point(470, 360)
        Me.ComboBox9_8.Name = "ComboBox9_8"
        Me.ComboBox9_8.Size = New System.Drawing.Size(45, 27)
        Me.ComboBox9_8.TabIndex = 19
        '
        'ComboBox9_7
        '
        Me.ComboBox9_7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox9_7.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox9_7.FormattingEnabled = True
        Me.ComboBox9_7.Location = New System.Drawing.Point(470, 320)
        Me.ComboBox9_7.Name = "ComboBox9_7"
        Me.ComboBox9_7.Size = New System.Drawing.Size(45, 27)
        Me.ComboBox9_7.TabIndex = 18
        '
        'ComboBox9_6
        '
        Me.ComboBox9_6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox9_6.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox9_6.FormattingEnabled = True
        Me.ComboBox9_6.Location = New System.Drawing.Point(470, 280)
        Me.ComboBox9_6.Name = "ComboBox9_6"
        Me.ComboBox9_6.Size = New System.Drawing.Size(45, 27)
        Me.ComboBox9_6.TabIndex = 17
        '
        'ComboBox9_5
        '
        Me.ComboBox9_5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox9_5.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox9_5.FormattingEnabled = True
        Me.ComboBox9_5.Location = New System.Drawing.Point(470, 240)
        Me.ComboBox9_5.Name = "ComboBox9_5"
        Me.ComboBox9_5.Size = New System.Drawing.Size(45, 27)
        Me.ComboBox9_5.TabIndex = 16
        '
        'ComboBox9_4
        '
        Me.ComboBox9_4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox9_4.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox9_4.FormattingEnabled = True
        Me.ComboBox9_4.Location = New System.Drawing.Point(470, 200)
        Me.ComboBox9_4.Name = "ComboBox9_4"
        Me.ComboBox9_4.Size = New System.Drawing.Size(45, 27)
        Me.ComboBox9_4.TabIndex = 15
        '
        'ComboBox9_3
        '
        Me.ComboBox9_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox9_3.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox9_3.FormattingEnabled = True
        Me.ComboBox9_3.Location = New System.Drawing.Point(470, 160)
        Me.ComboBox9_3.Name = "ComboBox9_3"
        Me.ComboBox9_3.Size = New System.Drawing.Size(45, 27)
        Me.ComboBox9_3.TabIndex = 14
        '
        'ComboBox9_2
        '
        Me.ComboBox9_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox9_2.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox9_2.FormattingEnabled = True
        Me.ComboBox9_2.Location = New System.Drawing.Point(470, 118)
        Me.ComboBox9_2.Name = "ComboBox9_2"
        Me.ComboBox9_2.Size = New System.Drawing.Size(45, 27)
        Me.ComboBox9_2.TabIndex = 13
        '
        'ComboBox9_1
        '
        Me.ComboBox9_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox9_1.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox9_1.FormattingEnabled = True
        Me.ComboBox9_1.Location = New System.Drawing.Point(470, 80)
        Me.ComboBox9_1.Name = "ComboBox9_1"
        Me.ComboBox9_1.Size = New System.Drawing.Size(45, 27)
        Me.ComboBox9_1.TabIndex = 12
        '
        'CheckBox9_9
        '
        Me.CheckBox9_9.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox9_9.Location = New System.Drawing.Point(530, 410)
        Me.CheckBox9_9.Name = "CheckBox9_9"
        Me.CheckBox9_9.Size = New System.Drawing.Size(15, 15)
        Me.CheckBox9_9.TabIndex = 30
        Me.CheckBox9_9.UseVisualStyleBackColor = True
        '
        'ComboBox9_0
        '
        Me.ComboBox9_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox9_0.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox9_0.FormattingEnabled = True
        Me.ComboBox9_0.Location = New System.Drawing.Point(470, 39)
        Me.ComboBox9_0.Name = "ComboBox9_0"
        Me.ComboBox9_0.Size = New System.Drawing.Size(45, 27)
        Me.ComboBox9_0.TabIndex = 11
        '
        'CheckBox9_8
        '
        Me.CheckBox9_8.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox9_8.Location = New System.Drawing.Point(530, 370)
        Me.CheckBox9_8.Name = "CheckBox9_8"
        Me.CheckBox9_8.Size = New System.Drawing.Size(15, 15)
        Me.CheckBox9_8.TabIndex = 29
        Me.CheckBox9_8.UseVisualStyleBackColor = True
        '
        'CheckBox9_7
        '
        Me.CheckBox9_7.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox9_7.Location = New System.Drawing.Point(530, 330)
        Me.CheckBox9_7.Name = "CheckBox9_7"
        Me.CheckBox9_7.Size = New System.Drawing.Size(15, 15)
        Me.CheckBox9_7.TabIndex = 28
        Me.CheckBox9_7.UseVisualStyleBackColor = True
        '
        'CheckBox9_6
        '
        Me.CheckBox9_6.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox9_6.Location = New System.Drawing.Point(530, 290)
        Me.CheckBox9_6.Name = "CheckBox9_6"
        Me.CheckBox9_6.Size = New System.Drawing.Size(15, 15)
        Me.CheckBox9_6.TabIndex = 27
        Me.CheckBox9_6.UseVisualStyleBackColor = True
        '
        'CheckBox9_5
        '
        Me.CheckBox9_5.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox9_5.Location = New System.Drawing.Point(530, 250)
        Me.CheckBox9_5.Name = "CheckBox9_5"
        Me.CheckBox9_5.Size = New System.Drawing.Size(15, 15)
        Me.CheckBox9_5.TabIndex = 26
        Me.CheckBox9_5.UseVisualStyleBackColor = True
        '
        'CheckBox9_4
        '
        Me.CheckBox9_4.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox9_4.Location = New System.Drawing.Point(530, 210)
        Me.CheckBox9_4.Name = "CheckBox9_4"
        Me.CheckBox9_4.Size = New System.Drawing.Size(15, 15)
        Me.CheckBox9_4.TabIndex = 25
        Me.CheckBox9_4.UseVisualStyleBackColor = True
        '
        'CheckBox9_3
        '
        Me.CheckBox9_3.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox9_3.Location = New System.Drawing.Point(530, 170)
        Me.CheckBox9_3.Name = "CheckBox9_3"
        Me.CheckBox9_3.Size = New System.Drawing.Size(15, 15)
        Me.CheckBox9_3.TabIndex = 24
        Me.CheckBox9_3.UseVisualStyleBackColor = True
        '
        'CheckBox9_2
        '
        Me.CheckBox9_2.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox9_2.Location = New System.Drawing.Point(530, 130)
        Me.CheckBox9_2.Name = "CheckBox9_2"
        Me.CheckBox9_2.Size = New System.Drawing.Size(15, 15)
        Me.CheckBox9_2.TabIndex = 23
        Me.CheckBox9_2.UseVisualStyleBackColor = True
        '
        'CheckBox9_1
        '
        Me.CheckBox9_1.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox9_1.Location = New System.Drawing.Point(530, 90)
        Me.CheckBox9_1.Name = "CheckBox9_1"
        Me.CheckBox9_1.Size = New System.Drawing.Size(15, 15)
        Me.CheckBox9_1.TabIndex = 22
        Me.CheckBox9_1.UseVisualStyleBackColor = True
        '
        'CheckBox9_0
        '
        Me.CheckBox9_0.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox9_0.Location = New System.Drawing.Point(530, 50)
        Me.CheckBox9_0.Name = "CheckBox9_0"
        Me.CheckBox9_0.Size = New System.Drawing.Size(15, 15)
        Me.CheckBox9_0.TabIndex = 21
        Me.CheckBox9_0.UseVisualStyleBackColor = True
        '
        'Button9_1
        '
        Me.Button9_1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button9_1.Location = New System.Drawing.Point(560, 80)
        Me.Button9_1.Name = "Button9_1"
        Me.Button9_1.Size = New System.Drawing.Size(80, 30)
        Me.Button9_1.TabIndex = 32
        Me.Button9_1.Text = "ｷｬﾝｾﾙ"
        Me.Button9_1.UseVisualStyleBackColor = True
        '
        'TextBox9_9
        '
        Me.TextBox9_9.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(128, Byte))
        Me.TextBox9_9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TextBox9_9.Location = New System.Drawing.Point(10, 400)
        Me.TextBox9_9.MaxLength = 100
        Me.TextBox9_9.Name = "TextBox9_9"
        Me.TextBox9_9.Size = New System.Drawing.Size(450, 25)
        Me.TextBox9_9.TabIndex = 10
        '
        'Button9_0
        '
        Me.Button9_0.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button9_0.Location = New System.Drawing.Point(560, 40)
        Me.Button9_0.Name = "Button9_0"
        Me.Button9_0.Size = New System.Drawing.Size(80, 30)
        Me.Button9_0.TabIndex = 31
        Me.Button9_0.Text = "登録"
        Me.Button9_0.UseVisualStyleBackColor = True
        '
        'TextBox9_8
        '
        Me.TextBox9_8.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(128, Byte))
        Me.TextBox9_8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TextBox9_8.Location = New System.Drawing.Point(10, 360)
        Me.TextBox9_8.MaxLength = 100
        Me.TextBox9_8.Name = "TextBox9_8"
        Me.TextBox9_8.Size = New System.Drawing.Size(450, 25)
        Me.TextBox9_8.TabIndex = 9
        '
        'TextBox9_7
        '
        Me.TextBox9_7.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(128, Byte))
        Me.TextBox9_7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TextBox9_7.Location = New System.Drawing.Point(10, 320)
        Me.TextBox9_7.MaxLength = 100
        Me.TextBox9_7.Name = "TextBox9_7"
        Me.TextBox9_7.Size = New System.Drawing.Size(450, 25)
        Me.TextBox9_7.TabIndex = 8
        '
        'TextBox9_6
        '
        Me.TextBox9_6.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(128, Byte))
        Me.TextBox9_6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TextBox9_6.Location = New System.Drawing.Point(10, 280)
        Me.TextBox9_6.MaxLength = 100
        Me.TextBox9_6.Name = "TextBox9_6"
        Me.TextBox9_6.Size = New System.Drawing.Size(450, 25)
        Me.TextBox9_6.TabIndex = 7
        '
        'TextBox9_5
        '
        Me.TextBox9_5.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(128, Byte))
        Me.TextBox9_5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TextBox9_5.Location = New System.Drawing.Point(10, 240)
        Me.TextBox9_5.MaxLength = 100
        Me.TextBox9_5.Name = "TextBox9_5"
        Me.TextBox9_5.Size = New System.Drawing.Size(450, 25)
        Me.TextBox9_5.TabIndex = 6
        '
        'TextBox9_4
        '
        Me.TextBox9_4.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(128, Byte))
        Me.TextBox9_4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TextBox9_4.Location = New System.Drawing.Point(10, 200)
        Me.TextBox9_4.MaxLength = 100
        Me.TextBox9_4.Name = "TextBox9_4"
        Me.TextBox9_4.Size = New System.Drawing.Size(450, 25)
        Me.TextBox9_4.TabIndex = 5
        '
        'TextBox9_3
        '
        Me.TextBox9_3.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(128, Byte))
        Me.TextBox9_3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TextBox9_3.Location = New System.Drawing.Point(10, 160)
        Me.TextBox9_3.MaxLength = 100
        Me.TextBox9_3.Name = "TextBox9_3"
        Me.TextBox9_3.Size = New System.Drawing.Size(450, 25)
        Me.TextBox9_3.TabIndex = 4
        '
        'Label9_2
        '
        Me.Label9_2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9_2.Location = New System.Drawing.Point(520, 15)
        Me.Label9_2.Name = "Label9_2"
        Me.Label9_2.Size = New System.Drawing.Size(35, 20)
        Me.Label9_2.TabIndex = 0
        Me.Label9_2.Text = "太字"
        Me.Label9_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9_1
        '
        Me.Label9_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9_1.Location = New System.Drawing.Point(470, 15)
        Me.Label9_1.Name = "Label9_1"
        Me.Label9_1.Size = New System.Drawing.Size(45, 20)
        Me.Label9_1.TabIndex = 0
        Me.Label9_1.Text = "サイズ"
        Me.Label9_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBox9_2
        '
        Me.TextBox9_2.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(128, Byte))
        Me.TextBox9_2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TextBox9_2.Location = New System.Drawing.Point(10, 120)
        Me.TextBox9_2.MaxLength = 100
        Me.TextBox9_2.Name = "TextBox9_2"
        Me.TextBox9_2.Size = New System.Drawing.Size(450, 25)
        Me.TextBox9_2.TabIndex = 3
        '
        'TextBox9_1
        '
        Me.TextBox9_1.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(128, Byte))
        Me.TextBox9_1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TextBox9_1.Location = New System.Drawing.Point(10, 80)
        Me.TextBox9_1.MaxLength = 100
        Me.TextBox9_1.Name = "TextBox9_1"
        Me.TextBox9_1.Size = New System.Drawing.Size(450, 25)
        Me.TextBox9_1.TabIndex = 2
        '
        'TextBox9_0
        '
        Me.TextBox9_0.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(128, Byte))
        Me.TextBox9_0.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TextBox9_0.Location = New System.Drawing.Point(10, 40)
        Me.TextBox9_0.MaxLength = 100
        Me.TextBox9_0.Name = "TextBox9_0"
        Me.TextBox9_0.Size = New System.Drawing.Size(450, 25)
        Me.TextBox9_0.TabIndex = 1
        '
        'Label9_0
        '
        Me.Label9_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9_0.Location = New System.Drawing.Point(200, 15)
        Me.Label9_0.Name = "Label9_0"
        Me.Label9_0.Size = New System.Drawing.Size(60, 20)
        Me.Label9_0.TabIndex = 0
        Me.Label9_0.Text = "項目"
        Me.Label9_0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MenuStrip9
        '
        Me.MenuStrip9.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip9.Name = "MenuStrip9"
        Me.MenuStrip9.Size = New System.Drawing.Size(690, 24)
        Me.MenuStrip9.TabIndex = 7
        Me.MenuStrip9.Text = "MenuStrip1"
        '
        'Form9
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(690, 510)
        Me.Controls.Add(Me.MenuStrip9)
        Me.Controls.Add(Me.GroupBox9)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form9"
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox9_8 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox9_7 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox9_6 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox9_5 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox9_4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox9_3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox9_2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox9_1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox9_0 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox9_8 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox9_7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox9_6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox9_5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox9_4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox9_3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox9_2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox9_1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox9_0 As System.Windows.Forms.CheckBox
    Friend WithEvents Button9_1 As System.Windows.Forms.Button
    Friend WithEvents Button9_0 As System.Windows.Forms.Button
    Friend WithEvents TextBox9_8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9_7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9_6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9_5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9_4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9_3 As System.Windows.Forms.TextBox
    Friend WithEvents Label9_2 As System.Windows.Forms.Label
    Friend WithEvents Label9_1 As System.Windows.Forms.Label
    Friend WithEvents TextBox9_2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9_1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9_0 As System.Windows.Forms.TextBox
    Friend WithEvents Label9_0 As System.Windows.Forms.Label
    Friend WithEvents ComboBox9_9 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox9_9 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox9_9 As System.Windows.Forms.TextBox
    Friend WithEvents MenuStrip9 As System.Windows.Forms.MenuStrip
End Class
