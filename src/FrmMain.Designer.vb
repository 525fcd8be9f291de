<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMain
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Txt_file = New System.Windows.Forms.TextBox()
        Me.Btn_ref = New System.Windows.Forms.Button()
        Me.Btn_chk = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(12, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(125, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "データファイル"
        '
        'Txt_file
        '
        Me.Txt_file.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_file.Location = New System.Drawing.Point(12, 47)
        Me.Txt_file.Name = "Txt_file"
        Me.Txt_file.Size = New System.Drawing.Size(480, 20)
        Me.Txt_file.TabIndex = 1
        '
        'Btn_ref
        '
        Me.Btn_ref.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Btn_ref.Location = New System.Drawing.Point(498, 45)
        Me.Btn_ref.Name = "Btn_ref"
        Me.Btn_ref.Size = New System.Drawing.Size(75, 23)
        Me.Btn_ref.TabIndex = 2
        Me.Btn_ref.Text = "参照"
        Me.Btn_ref.UseVisualStyleBackColor = True
        '
        'Btn_chk
        '
        Me.Btn_chk.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Btn_chk.Location = New System.Drawing.Point(453, 90)
        Me.Btn_chk.Name = "Btn_chk"
        Me.Btn_chk.Size = New System.Drawing.Size(120, 32)
        Me.Btn_chk.TabIndex = 3
        Me.Btn_chk.Text = "チェック"
        Me.Btn_chk.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "CSVファイル (*.csv)|*.csv|すべてのファイル (*.*)|*.*"
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(590, 140)
        Me.Controls.Add(Me.Btn_chk)
        Me.Controls.Add(Me.Btn_ref)
        Me.Controls.Add(Me.Txt_file)
        Me.Controls.Add(Me.Label1)
        Me.Name = "FrmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "給与支払報告書光ディスクチェックツール"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Txt_file As System.Windows.Forms.TextBox
    Friend WithEvents Btn_ref As System.Windows.Forms.Button
    Friend WithEvents Btn_chk As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
End Class
