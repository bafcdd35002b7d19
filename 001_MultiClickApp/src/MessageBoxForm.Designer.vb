<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MessageBoxForm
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
        Me.components = New System.ComponentModel.Container()
        Me.PicIco1 = New System.Windows.Forms.PictureBox()
        Me.LblMsg1 = New System.Windows.Forms.Label()
        Me.BtnOk1 = New System.Windows.Forms.Button()
        Me.TmrClo1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PicIco1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PicIco1
        '
        Me.PicIco1.Location = New System.Drawing.Point(20, 20)
        Me.PicIco1.Name = "PicIco1"
        Me.PicIco1.Size = New System.Drawing.Size(32, 32)
        Me.PicIco1.TabIndex = 0
        Me.PicIco1.TabStop = False
        '
        'LblMsg1
        '
        Me.LblMsg1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblMsg1.Location = New System.Drawing.Point(68, 20)
        Me.LblMsg1.Name = "LblMsg1"
        Me.LblMsg1.Size = New System.Drawing.Size(360, 124)
        Me.LblMsg1.TabIndex = 1
        '
        'BtnOk1
        '
        Me.BtnOk1.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtnOk1.Location = New System.Drawing.Point(340, 152)
        Me.BtnOk1.Name = "BtnOk1"
        Me.BtnOk1.Size = New System.Drawing.Size(88, 32)
        Me.BtnOk1.TabIndex = 2
        Me.BtnOk1.Text = "OK"
        Me.BtnOk1.UseVisualStyleBackColor = True
        '
        'MessageBoxForm
        '
        Me.AcceptButton = Me.BtnOk1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(448, 200)
        Me.Controls.Add(Me.BtnOk1)
        Me.Controls.Add(Me.LblMsg1)
        Me.Controls.Add(Me.PicIco1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MessageBoxForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.PicIco1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PicIco1 As PictureBox
    Friend WithEvents LblMsg1 As Label
    Friend WithEvents BtnOk1 As Button
    Friend WithEvents TmrClo1 As Timer
End Class
