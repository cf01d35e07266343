<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DownLoad_Form
#Region "Windows フォーム デザイナで生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは、Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub
	'フォームは、コンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents AdrList As System.Windows.Forms.ComboBox
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents DispSnedData_Check As System.Windows.Forms.CheckBox
	Public WithEvents _StatusBar1_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _StatusBar1_Panel2 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents StatusBar1 As System.Windows.Forms.StatusStrip
	Public WithEvents ExecDownLoad_Button As System.Windows.Forms.Button
	Public WithEvents LoadFileNameList As System.Windows.Forms.ComboBox
	Public WithEvents ObjDir_txt As System.Windows.Forms.TextBox
	Public WithEvents ChgDir_Button As System.Windows.Forms.Button
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public CommonDialog1Open As System.Windows.Forms.OpenFileDialog
    Public WithEvents StopTime_Label As System.Windows.Forms.Label
    Public WithEvents StartTime_Label As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DownLoad_Form))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ExecDownLoad_Button = New System.Windows.Forms.Button
        Me.LoadFileNameList = New System.Windows.Forms.ComboBox
        Me.ChgDir_Button = New System.Windows.Forms.Button
        Me.StopTime_Label = New System.Windows.Forms.Label
        Me.StartTime_Label = New System.Windows.Forms.Label
        Me.DispSnedData_Check = New System.Windows.Forms.CheckBox
        Me.lblObject = New System.Windows.Forms.Label
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.AdrList = New System.Windows.Forms.ComboBox
        Me.StatusBar1 = New System.Windows.Forms.StatusStrip
        Me._StatusBar1_Panel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me._StatusBar1_Panel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.btnChangeObjFolder = New System.Windows.Forms.Button
        Me.ObjDir_txt = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.CommonDialog1Open = New System.Windows.Forms.OpenFileDialog
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.オプションOToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ダウンロード対象を追加ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ダウンロード対象を削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.送信ディレイの設定WToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.設定するWToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ヘルプToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.バージョン情報ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblDelay = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.MasterExecDownLoad_Button = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Frame2.SuspendLayout()
        Me.StatusBar1.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ExecDownLoad_Button
        '
        Me.ExecDownLoad_Button.BackColor = System.Drawing.SystemColors.Control
        Me.ExecDownLoad_Button.Cursor = System.Windows.Forms.Cursors.Default
        Me.ExecDownLoad_Button.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ExecDownLoad_Button.Location = New System.Drawing.Point(19, 289)
        Me.ExecDownLoad_Button.Name = "ExecDownLoad_Button"
        Me.ExecDownLoad_Button.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ExecDownLoad_Button.Size = New System.Drawing.Size(741, 49)
        Me.ExecDownLoad_Button.TabIndex = 1
        Me.ExecDownLoad_Button.Text = "実行2"
        Me.ToolTip1.SetToolTip(Me.ExecDownLoad_Button, "途中で中止することはできません")
        Me.ExecDownLoad_Button.UseVisualStyleBackColor = True
        '
        'LoadFileNameList
        '
        Me.LoadFileNameList.BackColor = System.Drawing.SystemColors.Window
        Me.LoadFileNameList.Cursor = System.Windows.Forms.Cursors.Default
        Me.LoadFileNameList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LoadFileNameList.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LoadFileNameList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LoadFileNameList.Location = New System.Drawing.Point(859, 123)
        Me.LoadFileNameList.Name = "LoadFileNameList"
        Me.LoadFileNameList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LoadFileNameList.Size = New System.Drawing.Size(225, 21)
        Me.LoadFileNameList.TabIndex = 6
        Me.LoadFileNameList.TabStop = False
        Me.ToolTip1.SetToolTip(Me.LoadFileNameList, "これらのファイルを転送します。変更はできません。")
        '
        'ChgDir_Button
        '
        Me.ChgDir_Button.BackColor = System.Drawing.SystemColors.Control
        Me.ChgDir_Button.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChgDir_Button.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChgDir_Button.Location = New System.Drawing.Point(832, 35)
        Me.ChgDir_Button.Name = "ChgDir_Button"
        Me.ChgDir_Button.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChgDir_Button.Size = New System.Drawing.Size(65, 33)
        Me.ChgDir_Button.TabIndex = 2
        Me.ChgDir_Button.Text = "変更"
        Me.ToolTip1.SetToolTip(Me.ChgDir_Button, "フォルダを変更します。")
        Me.ChgDir_Button.UseVisualStyleBackColor = True
        Me.ChgDir_Button.Visible = False
        '
        'StopTime_Label
        '
        Me.StopTime_Label.BackColor = System.Drawing.SystemColors.Control
        Me.StopTime_Label.Cursor = System.Windows.Forms.Cursors.Default
        Me.StopTime_Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StopTime_Label.Location = New System.Drawing.Point(1024, 441)
        Me.StopTime_Label.Name = "StopTime_Label"
        Me.StopTime_Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StopTime_Label.Size = New System.Drawing.Size(161, 17)
        Me.StopTime_Label.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.StopTime_Label, "データを最後に送信した時刻です")
        '
        'StartTime_Label
        '
        Me.StartTime_Label.BackColor = System.Drawing.SystemColors.Control
        Me.StartTime_Label.Cursor = System.Windows.Forms.Cursors.Default
        Me.StartTime_Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StartTime_Label.Location = New System.Drawing.Point(881, 441)
        Me.StartTime_Label.Name = "StartTime_Label"
        Me.StartTime_Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartTime_Label.Size = New System.Drawing.Size(137, 17)
        Me.StartTime_Label.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.StartTime_Label, "ダウンロードを開始した時刻です")
        '
        'DispSnedData_Check
        '
        Me.DispSnedData_Check.BackColor = System.Drawing.SystemColors.Control
        Me.DispSnedData_Check.Cursor = System.Windows.Forms.Cursors.Default
        Me.DispSnedData_Check.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DispSnedData_Check.Location = New System.Drawing.Point(1029, 246)
        Me.DispSnedData_Check.Name = "DispSnedData_Check"
        Me.DispSnedData_Check.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DispSnedData_Check.Size = New System.Drawing.Size(145, 17)
        Me.DispSnedData_Check.TabIndex = 4
        Me.DispSnedData_Check.Text = "送信データを表示する"
        Me.ToolTip1.SetToolTip(Me.DispSnedData_Check, "送信内容を表示するため、実行速度が遅くなります。")
        Me.DispSnedData_Check.UseVisualStyleBackColor = False
        '
        'lblObject
        '
        Me.lblObject.Location = New System.Drawing.Point(78, 76)
        Me.lblObject.Name = "lblObject"
        Me.lblObject.Size = New System.Drawing.Size(372, 30)
        Me.lblObject.TabIndex = 20
        Me.ToolTip1.SetToolTip(Me.lblObject, "ターゲットへ送信されるオブジェクト・ファイルです。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ダウンロード対象に対してあらかじめ指定されたものであり、変更できません。")
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.AdrList)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(808, 186)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(121, 49)
        Me.Frame2.TabIndex = 15
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "MYID指定（省略可）"
        Me.Frame2.Visible = False
        '
        'AdrList
        '
        Me.AdrList.BackColor = System.Drawing.SystemColors.Window
        Me.AdrList.Cursor = System.Windows.Forms.Cursors.Default
        Me.AdrList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AdrList.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.AdrList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.AdrList.Location = New System.Drawing.Point(16, 16)
        Me.AdrList.Name = "AdrList"
        Me.AdrList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AdrList.Size = New System.Drawing.Size(89, 21)
        Me.AdrList.TabIndex = 16
        Me.AdrList.TabStop = False
        '
        'StatusBar1
        '
        Me.StatusBar1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._StatusBar1_Panel1, Me._StatusBar1_Panel2})
        Me.StatusBar1.Location = New System.Drawing.Point(0, 402)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(774, 22)
        Me.StatusBar1.TabIndex = 5
        '
        '_StatusBar1_Panel1
        '
        Me._StatusBar1_Panel1.AutoSize = False
        Me._StatusBar1_Panel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._StatusBar1_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._StatusBar1_Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me._StatusBar1_Panel1.Name = "_StatusBar1_Panel1"
        Me._StatusBar1_Panel1.Size = New System.Drawing.Size(379, 22)
        Me._StatusBar1_Panel1.Spring = True
        Me._StatusBar1_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_StatusBar1_Panel2
        '
        Me._StatusBar1_Panel2.AutoSize = False
        Me._StatusBar1_Panel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._StatusBar1_Panel2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._StatusBar1_Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me._StatusBar1_Panel2.Name = "_StatusBar1_Panel2"
        Me._StatusBar1_Panel2.Size = New System.Drawing.Size(379, 22)
        Me._StatusBar1_Panel2.Spring = True
        Me._StatusBar1_Panel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.lblObject)
        Me.Frame1.Controls.Add(Me.btnChangeObjFolder)
        Me.Frame1.Controls.Add(Me.ObjDir_txt)
        Me.Frame1.Controls.Add(Me.Label9)
        Me.Frame1.Controls.Add(Me.Label8)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(808, 302)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(456, 121)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "フォルダ指定"
        '
        'btnChangeObjFolder
        '
        Me.btnChangeObjFolder.Location = New System.Drawing.Point(384, 24)
        Me.btnChangeObjFolder.Name = "btnChangeObjFolder"
        Me.btnChangeObjFolder.Size = New System.Drawing.Size(63, 33)
        Me.btnChangeObjFolder.TabIndex = 3
        Me.btnChangeObjFolder.Text = "変更..."
        Me.btnChangeObjFolder.UseVisualStyleBackColor = True
        '
        'ObjDir_txt
        '
        Me.ObjDir_txt.AcceptsReturn = True
        Me.ObjDir_txt.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ObjDir_txt.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ObjDir_txt.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ObjDir_txt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ObjDir_txt.Location = New System.Drawing.Point(74, 23)
        Me.ObjDir_txt.MaxLength = 0
        Me.ObjDir_txt.Multiline = True
        Me.ObjDir_txt.Name = "ObjDir_txt"
        Me.ObjDir_txt.ReadOnly = True
        Me.ObjDir_txt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ObjDir_txt.Size = New System.Drawing.Size(304, 50)
        Me.ObjDir_txt.TabIndex = 3
        Me.ObjDir_txt.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(6, 76)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(66, 12)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "オブジェクト ："
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(6, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(50, 12)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "フォルダ ："
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(851, 107)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(137, 17)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "転送するファイルの一覧："
        Me.Label1.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(830, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(273, 33)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "注）フォルダ名変更時のダイアログは、ファイル名を指定しないと閉じられないため、任意のファイルを選択して下さい。"
        Me.Label2.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(1024, 441)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(39, 12)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "LAST："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(832, 441)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(48, 12)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "START："
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.オプションOToolStripMenuItem, Me.ヘルプToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(768, 26)
        Me.MenuStrip1.TabIndex = 18
        Me.MenuStrip1.Text = "MenuStrip1"
        Me.MenuStrip1.Visible = False
        '
        'オプションOToolStripMenuItem
        '
        Me.オプションOToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ダウンロード対象を追加ToolStripMenuItem, Me.ダウンロード対象を削除ToolStripMenuItem, Me.ToolStripSeparator1, Me.送信ディレイの設定WToolStripMenuItem})
        Me.オプションOToolStripMenuItem.Name = "オプションOToolStripMenuItem"
        Me.オプションOToolStripMenuItem.Size = New System.Drawing.Size(99, 22)
        Me.オプションOToolStripMenuItem.Text = "オプション(&O)"
        Me.オプションOToolStripMenuItem.Visible = False
        '
        'ダウンロード対象を追加ToolStripMenuItem
        '
        Me.ダウンロード対象を追加ToolStripMenuItem.Name = "ダウンロード対象を追加ToolStripMenuItem"
        Me.ダウンロード対象を追加ToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.ダウンロード対象を追加ToolStripMenuItem.Text = "ダウンロード対象を追加(&A)..."
        Me.ダウンロード対象を追加ToolStripMenuItem.Visible = False
        '
        'ダウンロード対象を削除ToolStripMenuItem
        '
        Me.ダウンロード対象を削除ToolStripMenuItem.Name = "ダウンロード対象を削除ToolStripMenuItem"
        Me.ダウンロード対象を削除ToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.ダウンロード対象を削除ToolStripMenuItem.Text = "ダウンロード対象を削除(&D)..."
        Me.ダウンロード対象を削除ToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(236, 6)
        Me.ToolStripSeparator1.Visible = False
        '
        '送信ディレイの設定WToolStripMenuItem
        '
        Me.送信ディレイの設定WToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.設定するWToolStripMenuItem})
        Me.送信ディレイの設定WToolStripMenuItem.Name = "送信ディレイの設定WToolStripMenuItem"
        Me.送信ディレイの設定WToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.送信ディレイの設定WToolStripMenuItem.Text = "送信ディレイ"
        '
        '設定するWToolStripMenuItem
        '
        Me.設定するWToolStripMenuItem.Name = "設定するWToolStripMenuItem"
        Me.設定するWToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.設定するWToolStripMenuItem.Text = "設定する(&W)..."
        '
        'ヘルプToolStripMenuItem
        '
        Me.ヘルプToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.バージョン情報ToolStripMenuItem})
        Me.ヘルプToolStripMenuItem.Name = "ヘルプToolStripMenuItem"
        Me.ヘルプToolStripMenuItem.Size = New System.Drawing.Size(75, 22)
        Me.ヘルプToolStripMenuItem.Text = "ヘルプ(&H)"
        Me.ヘルプToolStripMenuItem.Visible = False
        '
        'バージョン情報ToolStripMenuItem
        '
        Me.バージョン情報ToolStripMenuItem.Name = "バージョン情報ToolStripMenuItem"
        Me.バージョン情報ToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.バージョン情報ToolStripMenuItem.Text = "バージョン情報(&A)"
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.ShowNewFolderButton = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(1027, 211)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 12)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "送信ディレイ:"
        '
        'lblDelay
        '
        Me.lblDelay.Location = New System.Drawing.Point(1099, 211)
        Me.lblDelay.Name = "lblDelay"
        Me.lblDelay.Size = New System.Drawing.Size(51, 17)
        Me.lblDelay.TabIndex = 20
        Me.lblDelay.Text = "0"
        Me.lblDelay.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(1150, 211)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(20, 12)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "ms"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'MasterExecDownLoad_Button
        '
        Me.MasterExecDownLoad_Button.Location = New System.Drawing.Point(19, 125)
        Me.MasterExecDownLoad_Button.Name = "MasterExecDownLoad_Button"
        Me.MasterExecDownLoad_Button.Size = New System.Drawing.Size(741, 49)
        Me.MasterExecDownLoad_Button.TabIndex = 21
        Me.MasterExecDownLoad_Button.Text = "実行1"
        Me.MasterExecDownLoad_Button.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(12, 35)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(748, 69)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = resources.GetString("Label6.Text")
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(12, 233)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(550, 19)
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "5.以下の[実行2]ボタンを押下してください"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(12, 346)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(550, 44)
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "6.4分ほど待機して全てのダウンロードが完了し、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  6541に""Download Finished""と表示されたら電源を再投入し" & _
            "、全工程が完了です"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Red
        Me.Label12.Location = New System.Drawing.Point(12, 104)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(409, 18)
        Me.Label12.TabIndex = 25
        Me.Label12.Text = "※4の実行中に電源を切らないでください"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.Location = New System.Drawing.Point(12, 252)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(550, 34)
        Me.Label13.TabIndex = 26
        Me.Label13.Text = "※5の実行中に電源を切らないでください" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "電源OFF等によりダウンロードに失敗した場合は起動不能になります"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(361, 223)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(338, 29)
        Me.Label14.TabIndex = 27
        Me.Label14.Text = "万一5分ほど待機してもWaiting DL DATA表示のまま変化がない場合は" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "そのまま6541を再起動し、5を再実行してください"
        Me.Label14.Visible = False
        '
        'DownLoad_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(774, 424)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.MasterExecDownLoad_Button)
        Me.Controls.Add(Me.lblDelay)
        Me.Controls.Add(Me.LoadFileNameList)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ChgDir_Button)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.DispSnedData_Check)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.ExecDownLoad_Button)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.StopTime_Label)
        Me.Controls.Add(Me.StartTime_Label)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "DownLoad_Form"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "USBダウンロード for 6541"
        Me.Frame2.ResumeLayout(False)
        Me.StatusBar1.ResumeLayout(False)
        Me.StatusBar1.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents オプションOToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 送信ディレイの設定WToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 設定するWToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblDelay As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents btnChangeObjFolder As System.Windows.Forms.Button
	Public WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents lblObject As System.Windows.Forms.Label
	Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ダウンロード対象を追加ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ダウンロード対象を削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ヘルプToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents バージョン情報ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MasterExecDownLoad_Button As System.Windows.Forms.Button
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
#End Region
End Class
