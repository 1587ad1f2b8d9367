<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form0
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form0))
        Me.GroupBox0 = New System.Windows.Forms.GroupBox()
        Me.Button0_0 = New System.Windows.Forms.Button()
        Me.Button0_1 = New System.Windows.Forms.Button()
        Me.Button0_2 = New System.Windows.Forms.Button()
        Me.Button0_3 = New System.Windows.Forms.Button()
        Me.MenuStrip0 = New System.Windows.Forms.MenuStrip()
        Me.GroupBox0.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox0
        '
        Me.GroupBox0.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox0.Controls.Add(Me.Button0_0)
        Me.GroupBox0.Controls.Add(Me.Button0_1)
        Me.GroupBox0.Controls.Add(Me.Button0_2)
        Me.GroupBox0.Controls.Add(Me.Button0_3)
        Me.GroupBox0.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox0.Location = New System.Drawing.Point(100, 50)
        Me.GroupBox0.Name = "GroupBox0"
        Me.GroupBox0.Size = New System.Drawing.Size(490, 400)
        Me.GroupBox0.TabIndex = 8
        Me.GroupBox0.TabStop = False
        Me.GroupBox0.Text = "　メニュー　"
        '
        'Button0_0
        '
        Me.Button0_0.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button0_0.Location = New System.Drawing.Point(145, 40)
        Me.Button0_0.Name = "Button0_0"
        Me.Button0_0.Size = New System.Drawing.Size(200, 50)
        Me.Button0_0.TabIndex = 1
        Me.Button0_0.UseVisualStyleBackColor = True
        '
        'Button0_1
        '
        Me.Button0_1.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button0_1.Location = New System.Drawing.Point(145, 130)
        Me.Button0_1.Name = "Button0_1"
        Me.Button0_1.Size = New System.Drawing.Size(200, 50)
        Me.Button0_1.TabIndex = 2
        Me.Button0_1.UseVisualStyleBackColor = True
        '
        'Button0_2
        '
        Me.Button0_2.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button0_2.Location = New System.Drawing.Point(145, 220)
        Me.Button0_2.Name = "Button0_2"
        Me.Button0_2.Size = New System.Drawing.Size(200, 50)
        Me.Button0_2.TabIndex = 3
        Me.Button0_2.UseVisualStyleBackColor = True
        '
        'Button0_3
        '
        Me.Button0_3.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button0_3.Location = New System.Drawing.Point(145, 310)
        Me.Button0_3.Name = "Button0_3"
        Me.Button0_3.Size = New System.Drawing.Size(200, 50)
        Me.Button0_3.TabIndex = 4
        Me.Button0_3.Text = "終了"
        Me.Button0_3.UseVisualStyleBackColor = True
        '
        'MenuStrip0
        '
        Me.MenuStrip0.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip0.Name = "MenuStrip0"
        Me.MenuStrip0.Size = New System.Drawing.Size(690, 24)
        Me.MenuStrip0.TabIndex = 9
        Me.MenuStrip0.Text = "MenuStrip1"
        '
        'Form0
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(690, 510)
        Me.Controls.Add(Me.MenuStrip0)
        Me.Controls.Add(Me.GroupBox0)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form0"
        Me.GroupBox0.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox0 As System.Windows.Forms.GroupBox
    Friend WithEvents Button0_0 As System.Windows.Forms.Button
    Friend WithEvents Button0_1 As System.Windows.Forms.Button
    Friend WithEvents Button0_2 As System.Windows.Forms.Button
    Friend WithEvents Button0_3 As System.Windows.Forms.Button
    Friend WithEvents MenuStrip0 As System.Windows.Forms.MenuStrip

End Class
