Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1_0 As System.Windows.Forms.Button
    Friend WithEvents TextBox1_0 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1_1 As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView1_0 As System.Windows.Forms.DataGridView
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1_15 As System.Windows.Forms.Label
    Friend WithEvents Label1_1 As System.Windows.Forms.Label
    Friend WithEvents Label1_12 As System.Windows.Forms.Label
    Friend WithEvents Label1_0 As System.Windows.Forms.Label
    Friend WithEvents Button1_1 As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents Label1_14 As System.Windows.Forms.Label
    Friend WithEvents TextBox1_14 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1_12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1_13 As System.Windows.Forms.TextBox
    Friend WithEvents Label1_13 As System.Windows.Forms.Label
    Friend WithEvents TextBox1_9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1_8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1_7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1_6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1_5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1_4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1_3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1_2 As System.Windows.Forms.TextBox
    Friend WithEvents Label1_9 As System.Windows.Forms.Label
    Friend WithEvents Label1_8 As System.Windows.Forms.Label
    Friend WithEvents Label1_7 As System.Windows.Forms.Label
    Friend WithEvents Label1_6 As System.Windows.Forms.Label
    Friend WithEvents Label1_5 As System.Windows.Forms.Label
    Friend WithEvents Label1_4 As System.Windows.Forms.Label
    Friend WithEvents Label1_3 As System.Windows.Forms.Label
    Friend WithEvents Label1_2 As System.Windows.Forms.Label
    Friend WithEvents DataGridView1_1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label1_16 As System.Windows.Forms.Label
    Friend WithEvents Label_Key As System.Windows.Forms.Label
    Friend WithEvents TextBox1_11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1_10 As System.Windows.Forms.TextBox
    Friend WithEvents Label1_11 As System.Windows.Forms.Label
    Friend WithEvents Label1_10 As System.Windows.Forms.Label
    Friend WithEvents Label_Tax As System.Windows.Forms.Label
End Class
