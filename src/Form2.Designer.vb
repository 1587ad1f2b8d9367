<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form2))
        Me.DataGridView2_0 = New System.Windows.Forms.DataGridView
        Me.Button2_2 = New System.Windows.Forms.Button
        Me.Button2_1 = New System.Windows.Forms.Button
        Me.Button2_0 = New System.Windows.Forms.Button
        Me.Label2_0 = New System.Windows.Forms.Label
        CType(Me.DataGridView2_0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView2_0
        '
        Me.DataGridView2_0.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView2_0.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2_0.Location = New System.Drawing.Point(20, 50)
        Me.DataGridView2_0.Name = "DataGridView2_0"
        Me.DataGridView2_0.RowTemplate.Height = 21
        Me.DataGridView2_0.Size = New System.Drawing.Size(710, 426)
        Me.DataGridView2_0.TabIndex = 4
        '
        'Button2_2
        '
        Me.Button2_2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button2_2.Location = New System.Drawing.Point(650, 10)
        Me.Button2_2.Name = "Button2_2"
        Me.Button2_2.Size = New System.Drawing.Size(80, 30)
        Me.Button2_2.TabIndex = 3
        Me.Button2_2.Text = "ｷｬﾝｾﾙ"
        Me.Button2_2.UseVisualStyleBackColor = True
        '
        'Button2_1
        '
        Me.Button2_1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button2_1.Location = New System.Drawing.Point(110, 10)
        Me.Button2_1.Name = "Button2_1"
        Me.Button2_1.Size = New System.Drawing.Size(80, 30)
        Me.Button2_1.TabIndex = 2
        Me.Button2_1.Text = "次"
        Me.Button2_1.UseVisualStyleBackColor = True
        '
        'Button2_0
        '
        Me.Button2_0.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button2_0.Location = New System.Drawing.Point(20, 10)
        Me.Button2_0.Name = "Button2_0"
        Me.Button2_0.Size = New System.Drawing.Size(80, 30)
        Me.Button2_0.TabIndex = 1
        Me.Button2_0.Text = "前"
        Me.Button2_0.UseVisualStyleBackColor = True
        '
        'Label2_0
        '
        Me.Label2_0.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2_0.ForeColor = System.Drawing.Color.Gray
        Me.Label2_0.Location = New System.Drawing.Point(240, 20)
        Me.Label2_0.Name = "Label2_0"
        Me.Label2_0.Size = New System.Drawing.Size(300, 20)
        Me.Label2_0.TabIndex = 14
        Me.Label2_0.Text = "Ｗクリックして選択します。"
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(750, 500)
        Me.Controls.Add(Me.Label2_0)
        Me.Controls.Add(Me.Button2_0)
        Me.Controls.Add(Me.Button2_1)
        Me.Controls.Add(Me.Button2_2)
        Me.Controls.Add(Me.DataGridView2_0)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.DataGridView2_0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridView2_0 As System.Windows.Forms.DataGridView
    Friend WithEvents Button2_2 As System.Windows.Forms.Button
    Friend WithEvents Button2_1 As System.Windows.Forms.Button
    Friend WithEvents Button2_0 As System.Windows.Forms.Button
    Friend WithEvents Label2_0 As System.Windows.Forms.Label
End Class
