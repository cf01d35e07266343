<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddTarg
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
        Me.components = New System.ComponentModel.Container
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Target_TBox = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.FileNames_TBox = New System.Windows.Forms.TextBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.FilePath_TBox = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.BlouzeTarget_Button = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Guide_TBox = New System.Windows.Forms.TextBox
        Me.UseDLAPI_RB = New System.Windows.Forms.RadioButton
        Me.UseNormalAPI_RB = New System.Windows.Forms.RadioButton
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(357, 390)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 27)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 21)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 21)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "キャンセル"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(28, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "追加するターゲット："
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Target_TBox
        '
        Me.Target_TBox.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Target_TBox.Location = New System.Drawing.Point(131, 18)
        Me.Target_TBox.Name = "Target_TBox"
        Me.Target_TBox.Size = New System.Drawing.Size(317, 20)
        Me.Target_TBox.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.Target_TBox, "ダウンロード対象を識別するため、製品コードを入力します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "同一製品に対して複数作成する場合は、製品コード＋XXXとして下さい。")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "ファイル名："
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FileNames_TBox
        '
        Me.FileNames_TBox.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FileNames_TBox.Location = New System.Drawing.Point(73, 27)
        Me.FileNames_TBox.Multiline = True
        Me.FileNames_TBox.Name = "FileNames_TBox"
        Me.FileNames_TBox.ReadOnly = True
        Me.FileNames_TBox.Size = New System.Drawing.Size(403, 32)
        Me.FileNames_TBox.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.FileNames_TBox, "ダウンロードするファイル名をカンマ(,)区切りで入力します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ダウンロード実行時に、左から順に送信されます。")
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'FilePath_TBox
        '
        Me.FilePath_TBox.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FilePath_TBox.Location = New System.Drawing.Point(73, 65)
        Me.FilePath_TBox.Multiline = True
        Me.FilePath_TBox.Name = "FilePath_TBox"
        Me.FilePath_TBox.ReadOnly = True
        Me.FilePath_TBox.Size = New System.Drawing.Size(403, 34)
        Me.FilePath_TBox.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.FilePath_TBox, "ダウンロードするファイルが格納されているPATHを入力します。")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(26, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 12)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "PATH："
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.BlouzeTarget_Button)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.FilePath_TBox)
        Me.GroupBox1.Controls.Add(Me.FileNames_TBox)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 58)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(493, 162)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ダウンロード・ファイル"
        '
        'BlouzeTarget_Button
        '
        Me.BlouzeTarget_Button.Location = New System.Drawing.Point(400, 112)
        Me.BlouzeTarget_Button.Name = "BlouzeTarget_Button"
        Me.BlouzeTarget_Button.Size = New System.Drawing.Size(76, 35)
        Me.BlouzeTarget_Button.TabIndex = 7
        Me.BlouzeTarget_Button.Text = "変更..."
        Me.ToolTip1.SetToolTip(Me.BlouzeTarget_Button, "ダイアログを開いて、ファイル名およびPATHを設定します。")
        Me.BlouzeTarget_Button.UseVisualStyleBackColor = True
        '
        'Guide_TBox
        '
        Me.Guide_TBox.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Guide_TBox.Location = New System.Drawing.Point(91, 245)
        Me.Guide_TBox.Name = "Guide_TBox"
        Me.Guide_TBox.Size = New System.Drawing.Size(357, 20)
        Me.Guide_TBox.TabIndex = 9
        Me.Guide_TBox.Text = "電源ON時押下キー：レンジDOWN ＋ DOWN"
        Me.ToolTip1.SetToolTip(Me.Guide_TBox, "ダウンロード対象を選択したときに表示する案内を入力します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "例)電源ON時押下キー：レンジDOWN " & _
                "＋DOWN" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "表示できるのは、全角文字で25文字程度です。")
        '
        'UseDLAPI_RB
        '
        Me.UseDLAPI_RB.AutoSize = True
        Me.UseDLAPI_RB.Checked = True
        Me.UseDLAPI_RB.Location = New System.Drawing.Point(20, 20)
        Me.UseDLAPI_RB.Name = "UseDLAPI_RB"
        Me.UseDLAPI_RB.Size = New System.Drawing.Size(154, 16)
        Me.UseDLAPI_RB.TabIndex = 0
        Me.UseDLAPI_RB.TabStop = True
        Me.UseDLAPI_RB.Text = "Download用APIを使用する"
        Me.ToolTip1.SetToolTip(Me.UseDLAPI_RB, "通常はこちらを選択します。")
        Me.UseDLAPI_RB.UseVisualStyleBackColor = True
        '
        'UseNormalAPI_RB
        '
        Me.UseNormalAPI_RB.AutoSize = True
        Me.UseNormalAPI_RB.Location = New System.Drawing.Point(20, 42)
        Me.UseNormalAPI_RB.Name = "UseNormalAPI_RB"
        Me.UseNormalAPI_RB.Size = New System.Drawing.Size(127, 16)
        Me.UseNormalAPI_RB.TabIndex = 1
        Me.UseNormalAPI_RB.Text = "通常のAPIを使用する"
        Me.ToolTip1.SetToolTip(Me.UseNormalAPI_RB, "ausb_dlXXX()を使用しません。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "6241AなどのH8S/2218を外部USBコントローラとしてのみ使用し" & _
                "ている製品はこちらを選択します。")
        Me.UseNormalAPI_RB.UseVisualStyleBackColor = True
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(96, 274)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(75, 19)
        Me.NumericUpDown1.TabIndex = 10
        Me.NumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.NumericUpDown1, "ターゲットへ次の行（レコード）を送信する前に待つ時間です。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "通常は 0ms です。")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(22, 249)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(63, 12)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "ガイド表示："
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.UseNormalAPI_RB)
        Me.GroupBox2.Controls.Add(Me.UseDLAPI_RB)
        Me.GroupBox2.Location = New System.Drawing.Point(24, 313)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(186, 80)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "USB通信APIの選択"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(22, 277)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 12)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "送信ディレイ："
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmAddTarg
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(515, 428)
        Me.Controls.Add(Me.NumericUpDown1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Guide_TBox)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Target_TBox)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddTarg"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ダウンロード・ターゲットの追加"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Target_TBox As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents FileNames_TBox As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents FilePath_TBox As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BlouzeTarget_Button As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Guide_TBox As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents UseNormalAPI_RB As System.Windows.Forms.RadioButton
    Friend WithEvents UseDLAPI_RB As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown

End Class
