<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ClickCounterForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ClickCounterForm))
        Me.StaStr1 = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PnlTop1 = New System.Windows.Forms.Panel()
        Me.LogoPicture = New System.Windows.Forms.PictureBox()
        Me.BtnClo1 = New System.Windows.Forms.Button()
        Me.Counter1Panel = New System.Windows.Forms.Panel()
        Me.BtnRst1 = New System.Windows.Forms.Button()
        Me.BtnMns1 = New System.Windows.Forms.Button()
        Me.BtnPls1 = New System.Windows.Forms.Button()
        Me.LblCnt1 = New System.Windows.Forms.Label()
        Me.LblTtl1 = New System.Windows.Forms.Label()
        Me.Counter2Panel = New System.Windows.Forms.Panel()
        Me.BtnRst2 = New System.Windows.Forms.Button()
        Me.BtnMns2 = New System.Windows.Forms.Button()
        Me.BtnPls2 = New System.Windows.Forms.Button()
        Me.LblCnt2 = New System.Windows.Forms.Label()
        Me.LblTtl2 = New System.Windows.Forms.Label()
        Me.TimeLabel1 = New System.Windows.Forms.Label()
        Me.TimeLabel2 = New System.Windows.Forms.Label()
        Me.TimeLabel3 = New System.Windows.Forms.Label()
        Me.TimeLabel4 = New System.Windows.Forms.Label()
        Me.TimeLabel5 = New System.Windows.Forms.Label()
        Me.TimeLabel6 = New System.Windows.Forms.Label()
        Me.StaStr1.SuspendLayout()
        Me.PnlTop1.SuspendLayout()
        CType(Me.LogoPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Counter1Panel.SuspendLayout()
        Me.Counter2Panel.SuspendLayout()
        Me.SuspendLayout()
        '
        'StaStr1
        '
        Me.StaStr1.BackColor = System.Drawing.Color.SaddleBrown
        Me.StaStr1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel})
        Me.StaStr1.Location = New System.Drawing.Point(0, 260)
        Me.StaStr1.Name = "StaStr1"
        Me.StaStr1.Size = New System.Drawing.Size(572, 25)
        Me.StaStr1.SizingGrip = False
        Me.StaStr1.TabIndex = 2
        '
        'StatusLabel
        '
        Me.StatusLabel.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.Color.White
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(22, 20)
        Me.StatusLabel.Text = "　"
        '
        'PnlTop1
        '
        Me.PnlTop1.Controls.Add(Me.LogoPicture)
        Me.PnlTop1.Controls.Add(Me.BtnClo1)
        Me.PnlTop1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop1.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop1.Name = "PnlTop1"
        Me.PnlTop1.Size = New System.Drawing.Size(572, 56)
        Me.PnlTop1.TabIndex = 46
        '
        'LogoPicture
        '
        Me.LogoPicture.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LogoPicture.Image = CType(resources.GetObject("LogoPicture.Image"), System.Drawing.Image)
        Me.LogoPicture.Location = New System.Drawing.Point(23, 11)
        Me.LogoPicture.Name = "LogoPicture"
        Me.LogoPicture.Size = New System.Drawing.Size(36, 36)
        Me.LogoPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.LogoPicture.TabIndex = 3
        Me.LogoPicture.TabStop = False
        '
        'BtnClo1
        '
        Me.BtnClo1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnClo1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnClo1.Image = CType(resources.GetObject("BtnClo1.Image"), System.Drawing.Image)
        Me.BtnClo1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnClo1.Location = New System.Drawing.Point(464, 8)
        Me.BtnClo1.Name = "BtnClo1"
        Me.BtnClo1.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnClo1.Size = New System.Drawing.Size(96, 39)
        Me.BtnClo1.TabIndex = 2
        Me.BtnClo1.Text = "閉じる"
        Me.BtnClo1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnClo1.UseVisualStyleBackColor = True
        '
        'Counter1Panel
        '
        Me.Counter1Panel.BackColor = System.Drawing.Color.Tan
        Me.Counter1Panel.Controls.Add(Me.TimeLabel3)
        Me.Counter1Panel.Controls.Add(Me.TimeLabel2)
        Me.Counter1Panel.Controls.Add(Me.TimeLabel1)
        Me.Counter1Panel.Controls.Add(Me.BtnRst1)
        Me.Counter1Panel.Controls.Add(Me.BtnMns1)
        Me.Counter1Panel.Controls.Add(Me.BtnPls1)
        Me.Counter1Panel.Controls.Add(Me.LblCnt1)
        Me.Counter1Panel.Controls.Add(Me.LblTtl1)
        Me.Counter1Panel.Location = New System.Drawing.Point(12, 62)
        Me.Counter1Panel.Name = "Counter1Panel"
        Me.Counter1Panel.Size = New System.Drawing.Size(266, 183)
        Me.Counter1Panel.TabIndex = 47
        '
        'BtnRst1
        '
        Me.BtnRst1.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnRst1.Image = CType(resources.GetObject("BtnRst1.Image"), System.Drawing.Image)
        Me.BtnRst1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnRst1.Location = New System.Drawing.Point(107, 130)
        Me.BtnRst1.Name = "BtnRst1"
        Me.BtnRst1.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnRst1.Size = New System.Drawing.Size(133, 39)
        Me.BtnRst1.TabIndex = 50
        Me.BtnRst1.Text = "リセット"
        Me.BtnRst1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnRst1.UseVisualStyleBackColor = True
        '
        'BtnMns1
        '
        Me.BtnMns1.Font = New System.Drawing.Font("メイリオ", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnMns1.ForeColor = System.Drawing.Color.Tomato
        Me.BtnMns1.Location = New System.Drawing.Point(186, 61)
        Me.BtnMns1.Name = "BtnMns1"
        Me.BtnMns1.Size = New System.Drawing.Size(54, 54)
        Me.BtnMns1.TabIndex = 49
        Me.BtnMns1.Text = "－"
        Me.BtnMns1.UseVisualStyleBackColor = True
        '
        'BtnPls1
        '
        Me.BtnPls1.Font = New System.Drawing.Font("メイリオ", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnPls1.ForeColor = System.Drawing.Color.SteelBlue
        Me.BtnPls1.Location = New System.Drawing.Point(20, 61)
        Me.BtnPls1.Name = "BtnPls1"
        Me.BtnPls1.Size = New System.Drawing.Size(54, 54)
        Me.BtnPls1.TabIndex = 48
        Me.BtnPls1.Text = "＋"
        Me.BtnPls1.UseVisualStyleBackColor = True
        '
        'LblCnt1
        '
        Me.LblCnt1.BackColor = System.Drawing.Color.Snow
        Me.LblCnt1.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblCnt1.ForeColor = System.Drawing.Color.Black
        Me.LblCnt1.Location = New System.Drawing.Point(147, 17)
        Me.LblCnt1.Name = "LblCnt1"
        Me.LblCnt1.Size = New System.Drawing.Size(93, 28)
        Me.LblCnt1.TabIndex = 47
        Me.LblCnt1.Text = "999999"
        Me.LblCnt1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTtl1
        '
        Me.LblTtl1.BackColor = System.Drawing.Color.Chocolate
        Me.LblTtl1.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblTtl1.ForeColor = System.Drawing.Color.White
        Me.LblTtl1.Location = New System.Drawing.Point(16, 17)
        Me.LblTtl1.Name = "LblTtl1"
        Me.LblTtl1.Size = New System.Drawing.Size(135, 28)
        Me.LblTtl1.TabIndex = 46
        Me.LblTtl1.Text = "カウンター1"
        Me.LblTtl1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Counter2Panel
        '
        Me.Counter2Panel.BackColor = System.Drawing.Color.Tan
        Me.Counter2Panel.Controls.Add(Me.TimeLabel6)
        Me.Counter2Panel.Controls.Add(Me.TimeLabel5)
        Me.Counter2Panel.Controls.Add(Me.TimeLabel4)
        Me.Counter2Panel.Controls.Add(Me.BtnRst2)
        Me.Counter2Panel.Controls.Add(Me.BtnMns2)
        Me.Counter2Panel.Controls.Add(Me.BtnPls2)
        Me.Counter2Panel.Controls.Add(Me.LblCnt2)
        Me.Counter2Panel.Controls.Add(Me.LblTtl2)
        Me.Counter2Panel.Location = New System.Drawing.Point(294, 62)
        Me.Counter2Panel.Name = "Counter2Panel"
        Me.Counter2Panel.Size = New System.Drawing.Size(266, 183)
        Me.Counter2Panel.TabIndex = 48
        '
        'BtnRst2
        '
        Me.BtnRst2.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnRst2.Image = CType(resources.GetObject("BtnRst2.Image"), System.Drawing.Image)
        Me.BtnRst2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnRst2.Location = New System.Drawing.Point(107, 130)
        Me.BtnRst2.Name = "BtnRst2"
        Me.BtnRst2.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnRst2.Size = New System.Drawing.Size(133, 39)
        Me.BtnRst2.TabIndex = 50
        Me.BtnRst2.Text = "リセット"
        Me.BtnRst2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnRst2.UseVisualStyleBackColor = True
        '
        'BtnMns2
        '
        Me.BtnMns2.Font = New System.Drawing.Font("メイリオ", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnMns2.ForeColor = System.Drawing.Color.Tomato
        Me.BtnMns2.Location = New System.Drawing.Point(186, 61)
        Me.BtnMns2.Name = "BtnMns2"
        Me.BtnMns2.Size = New System.Drawing.Size(54, 54)
        Me.BtnMns2.TabIndex = 49
        Me.BtnMns2.Text = "－"
        Me.BtnMns2.UseVisualStyleBackColor = True
        '
        'BtnPls2
        '
        Me.BtnPls2.Font = New System.Drawing.Font("メイリオ", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnPls2.ForeColor = System.Drawing.Color.SteelBlue
        Me.BtnPls2.Location = New System.Drawing.Point(20, 61)
        Me.BtnPls2.Name = "BtnPls2"
        Me.BtnPls2.Size = New System.Drawing.Size(54, 54)
        Me.BtnPls2.TabIndex = 48
        Me.BtnPls2.Text = "＋"
        Me.BtnPls2.UseVisualStyleBackColor = True
        '
        'LblCnt2
        '
        Me.LblCnt2.BackColor = System.Drawing.Color.Snow
        Me.LblCnt2.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblCnt2.ForeColor = System.Drawing.Color.Black
        Me.LblCnt2.Location = New System.Drawing.Point(147, 17)
        Me.LblCnt2.Name = "LblCnt2"
        Me.LblCnt2.Size = New System.Drawing.Size(93, 28)
        Me.LblCnt2.TabIndex = 47
        Me.LblCnt2.Text = "999999"
        Me.LblCnt2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTtl2
        '
        Me.LblTtl2.BackColor = System.Drawing.Color.Chocolate
        Me.LblTtl2.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblTtl2.ForeColor = System.Drawing.Color.White
        Me.LblTtl2.Location = New System.Drawing.Point(16, 17)
        Me.LblTtl2.Name = "LblTtl2"
        Me.LblTtl2.Size = New System.Drawing.Size(135, 28)
        Me.LblTtl2.TabIndex = 46
        Me.LblTtl2.Text = "カウンター2"
        Me.LblTtl2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TimeLabel1
        '
        Me.TimeLabel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TimeLabel1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TimeLabel1.Location = New System.Drawing.Point(80, 61)
        Me.TimeLabel1.Name = "TimeLabel1"
        Me.TimeLabel1.Size = New System.Drawing.Size(78, 24)
        Me.TimeLabel1.TabIndex = 51
        Me.TimeLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TimeLabel2
        '
        Me.TimeLabel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TimeLabel2.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TimeLabel2.Location = New System.Drawing.Point(102, 91)
        Me.TimeLabel2.Name = "TimeLabel2"
        Me.TimeLabel2.Size = New System.Drawing.Size(78, 24)
        Me.TimeLabel2.TabIndex = 52
        Me.TimeLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TimeLabel3
        '
        Me.TimeLabel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TimeLabel3.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TimeLabel3.Location = New System.Drawing.Point(23, 138)
        Me.TimeLabel3.Name = "TimeLabel3"
        Me.TimeLabel3.Size = New System.Drawing.Size(78, 24)
        Me.TimeLabel3.TabIndex = 53
        Me.TimeLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TimeLabel4
        '
        Me.TimeLabel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TimeLabel4.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TimeLabel4.Location = New System.Drawing.Point(80, 61)
        Me.TimeLabel4.Name = "TimeLabel4"
        Me.TimeLabel4.Size = New System.Drawing.Size(78, 24)
        Me.TimeLabel4.TabIndex = 54
        Me.TimeLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TimeLabel5
        '
        Me.TimeLabel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TimeLabel5.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TimeLabel5.Location = New System.Drawing.Point(102, 91)
        Me.TimeLabel5.Name = "TimeLabel5"
        Me.TimeLabel5.Size = New System.Drawing.Size(78, 24)
        Me.TimeLabel5.TabIndex = 55
        Me.TimeLabel5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TimeLabel6
        '
        Me.TimeLabel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TimeLabel6.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TimeLabel6.Location = New System.Drawing.Point(23, 138)
        Me.TimeLabel6.Name = "TimeLabel6"
        Me.TimeLabel6.Size = New System.Drawing.Size(78, 24)
        Me.TimeLabel6.TabIndex = 56
        Me.TimeLabel6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ClickCounterForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(572, 285)
        Me.Controls.Add(Me.Counter2Panel)
        Me.Controls.Add(Me.Counter1Panel)
        Me.Controls.Add(Me.PnlTop1)
        Me.Controls.Add(Me.StaStr1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ClickCounterForm"
        Me.StaStr1.ResumeLayout(False)
        Me.StaStr1.PerformLayout()
        Me.PnlTop1.ResumeLayout(False)
        Me.PnlTop1.PerformLayout()
        CType(Me.LogoPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Counter1Panel.ResumeLayout(False)
        Me.Counter2Panel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StaStr1 As StatusStrip
    Friend WithEvents StatusLabel As ToolStripStatusLabel
    Friend WithEvents PnlTop1 As Panel
    Friend WithEvents LogoPicture As PictureBox
    Friend WithEvents BtnClo1 As Button
    Friend WithEvents Counter1Panel As Panel
    Friend WithEvents BtnRst1 As Button
    Friend WithEvents BtnMns1 As Button
    Friend WithEvents BtnPls1 As Button
    Friend WithEvents LblCnt1 As Label
    Friend WithEvents LblTtl1 As Label
    Friend WithEvents Counter2Panel As Panel
    Friend WithEvents BtnRst2 As Button
    Friend WithEvents BtnMns2 As Button
    Friend WithEvents BtnPls2 As Button
    Friend WithEvents LblCnt2 As Label
    Friend WithEvents LblTtl2 As Label
    Friend WithEvents TimeLabel3 As Label
    Friend WithEvents TimeLabel2 As Label
    Friend WithEvents TimeLabel1 As Label
    Friend WithEvents TimeLabel6 As Label
    Friend WithEvents TimeLabel5 As Label
    Friend WithEvents TimeLabel4 As Label
End Class
