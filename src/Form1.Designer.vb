<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem_File = New System.Windows.Forms.ToolStripMenuItem()
        Me.SToolStripMenuItem_Save = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_End = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Set = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Protocol = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Mode = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Help = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Want = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Doc = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_About = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Uninst = New System.Windows.Forms.ToolStripMenuItem()
        Me.Button212 = New System.Windows.Forms.Button()
        Me.Button211 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.TextBox111 = New System.Windows.Forms.TextBox()
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.ComboBox211 = New System.Windows.Forms.ComboBox()
        Me.TextBox213 = New System.Windows.Forms.TextBox()
        Me.TextBox212 = New System.Windows.Forms.TextBox()
        Me.Label211 = New System.Windows.Forms.Label()
        Me.Label213 = New System.Windows.Forms.Label()
        Me.Label212 = New System.Windows.Forms.Label()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.TextBox121 = New System.Windows.Forms.TextBox()
        Me.TextBox122 = New System.Windows.Forms.TextBox()
        Me.GroupBox22 = New System.Windows.Forms.GroupBox()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Button222 = New System.Windows.Forms.Button()
        Me.Button221 = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox31 = New System.Windows.Forms.GroupBox()
        Me.Button312 = New System.Windows.Forms.Button()
        Me.Button311 = New System.Windows.Forms.Button()
        Me.TextBox316 = New System.Windows.Forms.TextBox()
        Me.TextBox315 = New System.Windows.Forms.TextBox()
        Me.TextBox314 = New System.Windows.Forms.TextBox()
        Me.TextBoxSV = New System.Windows.Forms.TextBox()
        Me.TextBoxReg = New System.Windows.Forms.TextBox()
        Me.TextBox313 = New System.Windows.Forms.TextBox()
        Me.TextBox312 = New System.Windows.Forms.TextBox()
        Me.TextBox311 = New System.Windows.Forms.TextBox()
        Me.Label318 = New System.Windows.Forms.Label()
        Me.Label317 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label316 = New System.Windows.Forms.Label()
        Me.Label315 = New System.Windows.Forms.Label()
        Me.Label314 = New System.Windows.Forms.Label()
        Me.Label313 = New System.Windows.Forms.Label()
        Me.Label312 = New System.Windows.Forms.Label()
        Me.Label311 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LabelErrorDisp = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LabelErrorDisp2 = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.GroupBox31.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_File, Me.ToolStripMenuItem_Set, Me.ToolStripMenuItem_Help})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(794, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem_File
        '
        Me.ToolStripMenuItem_File.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SToolStripMenuItem_Save, Me.ToolStripMenuItem_End})
        Me.ToolStripMenuItem_File.Name = "ToolStripMenuItem_File"
        Me.ToolStripMenuItem_File.ShortcutKeyDisplayString = ""
        Me.ToolStripMenuItem_File.Size = New System.Drawing.Size(60, 20)
        Me.ToolStripMenuItem_File.Text = "ﾌｧｲﾙ(&F)"
        '
        'SToolStripMenuItem_Save
        '
        Me.SToolStripMenuItem_Save.Name = "SToolStripMenuItem_Save"
        Me.SToolStripMenuItem_Save.Size = New System.Drawing.Size(137, 22)
        Me.SToolStripMenuItem_Save.Text = "データ保存(&S)"
        '
        'ToolStripMenuItem_End
        '
        Me.ToolStripMenuItem_End.Name = "ToolStripMenuItem_End"
        Me.ToolStripMenuItem_End.Size = New System.Drawing.Size(137, 22)
        Me.ToolStripMenuItem_End.Text = "終了(&X)"
        '
        'ToolStripMenuItem_Set
        '
        Me.ToolStripMenuItem_Set.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Protocol, Me.ToolStripMenuItem_Mode})
        Me.ToolStripMenuItem_Set.Name = "ToolStripMenuItem_Set"
        Me.ToolStripMenuItem_Set.ShortcutKeyDisplayString = ""
        Me.ToolStripMenuItem_Set.Size = New System.Drawing.Size(56, 20)
        Me.ToolStripMenuItem_Set.Text = "設定(&S)"
        '
        'ToolStripMenuItem_Protocol
        '
        Me.ToolStripMenuItem_Protocol.Name = "ToolStripMenuItem_Protocol"
        Me.ToolStripMenuItem_Protocol.Size = New System.Drawing.Size(129, 22)
        Me.ToolStripMenuItem_Protocol.Text = "プロトコル(&P)"
        '
        'ToolStripMenuItem_Mode
        '
        Me.ToolStripMenuItem_Mode.Name = "ToolStripMenuItem_Mode"
        Me.ToolStripMenuItem_Mode.Size = New System.Drawing.Size(129, 22)
        Me.ToolStripMenuItem_Mode.Text = "モード(&M)"
        '
        'ToolStripMenuItem_Help
        '
        Me.ToolStripMenuItem_Help.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Want, Me.ToolStripMenuItem_Doc, Me.ToolStripMenuItem_About, Me.ToolStripMenuItem_Uninst})
        Me.ToolStripMenuItem_Help.Name = "ToolStripMenuItem_Help"
        Me.ToolStripMenuItem_Help.Size = New System.Drawing.Size(62, 20)
        Me.ToolStripMenuItem_Help.Text = "ヘルプ(&H)"
        '
        'ToolStripMenuItem_Want
        '
        Me.ToolStripMenuItem_Want.Name = "ToolStripMenuItem_Want"
        Me.ToolStripMenuItem_Want.Size = New System.Drawing.Size(176, 22)
        Me.ToolStripMenuItem_Want.Text = "あったらいいな機能(&W)"
        '
        'ToolStripMenuItem_Doc
        '
        Me.ToolStripMenuItem_Doc.Name = "ToolStripMenuItem_Doc"
        Me.ToolStripMenuItem_Doc.Size = New System.Drawing.Size(176, 22)
        Me.ToolStripMenuItem_Doc.Text = "操作説明(&D)"
        '
        'ToolStripMenuItem_About
        '
        Me.ToolStripMenuItem_About.Name = "ToolStripMenuItem_About"
        Me.ToolStripMenuItem_About.Size = New System.Drawing.Size(176, 22)
        Me.ToolStripMenuItem_About.Text = "バージョン情報(&A)"
        '
        'ToolStripMenuItem_Uninst
        '
        Me.ToolStripMenuItem_Uninst.Name = "ToolStripMenuItem_Uninst"
        Me.ToolStripMenuItem_Uninst.Size = New System.Drawing.Size(176, 22)
        Me.ToolStripMenuItem_Uninst.Text = "アンインストール(&U)"
        '
        'Button212
        '
        Me.Button212.Location = New System.Drawing.Point(230, 60)
        Me.Button212.Name = "Button212"
        Me.Button212.Size = New System.Drawing.Size(60, 30)
        Me.Button212.TabIndex = 9
        Me.Button212.Text = "ｷｬﾝｾﾙ"
        Me.Button212.UseVisualStyleBackColor = True
        '
        'Button211
        '
        Me.Button211.Location = New System.Drawing.Point(230, 20)
        Me.Button211.Name = "Button211"
        Me.Button211.Size = New System.Drawing.Size(60, 30)
        Me.Button211.TabIndex = 8
        Me.Button211.Text = "登録"
        Me.Button211.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(710, 130)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(60, 30)
        Me.Button3.TabIndex = 13
        Me.Button3.Text = "終了"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(710, 90)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(60, 30)
        Me.Button2.TabIndex = 12
        Me.Button2.Text = "送信"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.TextBox111)
        Me.GroupBox11.Location = New System.Drawing.Point(30, 300)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(665, 90)
        Me.GroupBox11.TabIndex = 1
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "送信データ"
        '
        'TextBox111
        '
        Me.TextBox111.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox111.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox111.Location = New System.Drawing.Point(20, 20)
        Me.TextBox111.Multiline = True
        Me.TextBox111.Name = "TextBox111"
        Me.TextBox111.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox111.Size = New System.Drawing.Size(625, 55)
        Me.TextBox111.TabIndex = 1
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.ComboBox211)
        Me.GroupBox21.Controls.Add(Me.Button212)
        Me.GroupBox21.Controls.Add(Me.Button211)
        Me.GroupBox21.Controls.Add(Me.TextBox213)
        Me.GroupBox21.Controls.Add(Me.TextBox212)
        Me.GroupBox21.Controls.Add(Me.Label211)
        Me.GroupBox21.Controls.Add(Me.Label213)
        Me.GroupBox21.Controls.Add(Me.Label212)
        Me.GroupBox21.Location = New System.Drawing.Point(30, 50)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(305, 110)
        Me.GroupBox21.TabIndex = 3
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "プロトコル"
        Me.GroupBox21.Visible = False
        '
        'ComboBox211
        '
        Me.ComboBox211.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox211.FormattingEnabled = True
        Me.ComboBox211.Location = New System.Drawing.Point(95, 20)
        Me.ComboBox211.Name = "ComboBox211"
        Me.ComboBox211.Size = New System.Drawing.Size(120, 20)
        Me.ComboBox211.TabIndex = 10
        '
        'TextBox213
        '
        Me.TextBox213.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox213.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox213.Location = New System.Drawing.Point(95, 70)
        Me.TextBox213.MaxLength = 15
        Me.TextBox213.Name = "TextBox213"
        Me.TextBox213.Size = New System.Drawing.Size(120, 19)
        Me.TextBox213.TabIndex = 7
        '
        'TextBox212
        '
        Me.TextBox212.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox212.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox212.Location = New System.Drawing.Point(95, 45)
        Me.TextBox212.MaxLength = 5
        Me.TextBox212.Name = "TextBox212"
        Me.TextBox212.Size = New System.Drawing.Size(120, 19)
        Me.TextBox212.TabIndex = 6
        '
        'Label211
        '
        Me.Label211.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label211.Location = New System.Drawing.Point(15, 20)
        Me.Label211.Name = "Label211"
        Me.Label211.Size = New System.Drawing.Size(70, 20)
        Me.Label211.TabIndex = 2
        Me.Label211.Text = "Mode"
        Me.Label211.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label213
        '
        Me.Label213.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label213.Location = New System.Drawing.Point(15, 70)
        Me.Label213.Name = "Label213"
        Me.Label213.Size = New System.Drawing.Size(70, 20)
        Me.Label213.TabIndex = 2
        Me.Label213.Text = "IP address"
        Me.Label213.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label212
        '
        Me.Label212.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label212.Location = New System.Drawing.Point(15, 45)
        Me.Label212.Name = "Label212"
        Me.Label212.Size = New System.Drawing.Size(70, 20)
        Me.Label212.TabIndex = 2
        Me.Label212.Text = "Port No."
        Me.Label212.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.TextBox121)
        Me.GroupBox12.Controls.Add(Me.TextBox122)
        Me.GroupBox12.Location = New System.Drawing.Point(30, 440)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(665, 90)
        Me.GroupBox12.TabIndex = 2
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "受信データ"
        '
        'TextBox121
        '
        Me.TextBox121.BackColor = System.Drawing.Color.White
        Me.TextBox121.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox121.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox121.Location = New System.Drawing.Point(20, 20)
        Me.TextBox121.Multiline = True
        Me.TextBox121.Name = "TextBox121"
        Me.TextBox121.ReadOnly = True
        Me.TextBox121.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox121.Size = New System.Drawing.Size(625, 50)
        Me.TextBox121.TabIndex = 2
        '
        'TextBox122
        '
        Me.TextBox122.BackColor = System.Drawing.Color.White
        Me.TextBox122.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox122.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox122.Location = New System.Drawing.Point(20, 65)
        Me.TextBox122.Name = "TextBox122"
        Me.TextBox122.ReadOnly = True
        Me.TextBox122.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox122.Size = New System.Drawing.Size(100, 19)
        Me.TextBox122.TabIndex = 2
        Me.TextBox122.Visible = False
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.RadioButton2)
        Me.GroupBox22.Controls.Add(Me.RadioButton1)
        Me.GroupBox22.Controls.Add(Me.Button222)
        Me.GroupBox22.Controls.Add(Me.Button221)
        Me.GroupBox22.Location = New System.Drawing.Point(370, 50)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(305, 110)
        Me.GroupBox22.TabIndex = 4
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "モード"
        Me.GroupBox22.Visible = False
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(20, 45)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(53, 16)
        Me.RadioButton2.TabIndex = 2
        Me.RadioButton2.Text = "サーバ"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(20, 20)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(74, 16)
        Me.RadioButton1.TabIndex = 1
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "クライアント"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Button222
        '
        Me.Button222.Location = New System.Drawing.Point(230, 60)
        Me.Button222.Name = "Button222"
        Me.Button222.Size = New System.Drawing.Size(60, 30)
        Me.Button222.TabIndex = 5
        Me.Button222.Text = "ｷｬﾝｾﾙ"
        Me.Button222.UseVisualStyleBackColor = True
        '
        'Button221
        '
        Me.Button221.Location = New System.Drawing.Point(230, 20)
        Me.Button221.Name = "Button221"
        Me.Button221.Size = New System.Drawing.Size(60, 30)
        Me.Button221.TabIndex = 4
        Me.Button221.Text = "登録"
        Me.Button221.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        '
        'GroupBox31
        '
        Me.GroupBox31.Controls.Add(Me.Button312)
        Me.GroupBox31.Controls.Add(Me.Button311)
        Me.GroupBox31.Controls.Add(Me.TextBox316)
        Me.GroupBox31.Controls.Add(Me.TextBox315)
        Me.GroupBox31.Controls.Add(Me.TextBox314)
        Me.GroupBox31.Controls.Add(Me.TextBoxSV)
        Me.GroupBox31.Controls.Add(Me.TextBoxReg)
        Me.GroupBox31.Controls.Add(Me.TextBox313)
        Me.GroupBox31.Controls.Add(Me.TextBox312)
        Me.GroupBox31.Controls.Add(Me.TextBox311)
        Me.GroupBox31.Controls.Add(Me.Label318)
        Me.GroupBox31.Controls.Add(Me.Label317)
        Me.GroupBox31.Controls.Add(Me.Label3)
        Me.GroupBox31.Controls.Add(Me.Label2)
        Me.GroupBox31.Controls.Add(Me.Label316)
        Me.GroupBox31.Controls.Add(Me.Label315)
        Me.GroupBox31.Controls.Add(Me.Label314)
        Me.GroupBox31.Controls.Add(Me.Label313)
        Me.GroupBox31.Controls.Add(Me.Label312)
        Me.GroupBox31.Controls.Add(Me.Label311)
        Me.GroupBox31.Location = New System.Drawing.Point(730, 300)
        Me.GroupBox31.Name = "GroupBox31"
        Me.GroupBox31.Size = New System.Drawing.Size(390, 210)
        Me.GroupBox31.TabIndex = 3
        Me.GroupBox31.TabStop = False
        Me.GroupBox31.Text = "登録"
        '
        'Button312
        '
        Me.Button312.Location = New System.Drawing.Point(310, 60)
        Me.Button312.Name = "Button312"
        Me.Button312.Size = New System.Drawing.Size(60, 30)
        Me.Button312.TabIndex = 8
        Me.Button312.Text = "ｷｬﾝｾﾙ"
        Me.Button312.UseVisualStyleBackColor = True
        '
        'Button311
        '
        Me.Button311.Location = New System.Drawing.Point(310, 20)
        Me.Button311.Name = "Button311"
        Me.Button311.Size = New System.Drawing.Size(60, 30)
        Me.Button311.TabIndex = 7
        Me.Button311.Text = "送信"
        Me.Button311.UseVisualStyleBackColor = True
        '
        'TextBox316
        '
        Me.TextBox316.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox316.Location = New System.Drawing.Point(90, 145)
        Me.TextBox316.MaxLength = 100
        Me.TextBox316.Name = "TextBox316"
        Me.TextBox316.Size = New System.Drawing.Size(200, 19)
        Me.TextBox316.TabIndex = 6
        '
        'TextBox315
        '
        Me.TextBox315.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox315.Location = New System.Drawing.Point(90, 120)
        Me.TextBox315.MaxLength = 20
        Me.TextBox315.Name = "TextBox315"
        Me.TextBox315.Size = New System.Drawing.Size(100, 19)
        Me.TextBox315.TabIndex = 5
        '
        'TextBox314
        '
        Me.TextBox314.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextBox314.Location = New System.Drawing.Point(90, 95)
        Me.TextBox314.MaxLength = 100
        Me.TextBox314.Name = "TextBox314"
        Me.TextBox314.Size = New System.Drawing.Size(200, 19)
        Me.TextBox314.TabIndex = 4
        '
        'TextBoxSV
        '
        Me.TextBoxSV.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBoxSV.Location = New System.Drawing.Point(230, 70)
        Me.TextBoxSV.MaxLength = 20
        Me.TextBoxSV.Name = "TextBoxSV"
        Me.TextBoxSV.ReadOnly = True
        Me.TextBoxSV.Size = New System.Drawing.Size(60, 19)
        Me.TextBoxSV.TabIndex = 3
        Me.TextBoxSV.Visible = False
        '
        'TextBoxReg
        '
        Me.TextBoxReg.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBoxReg.Location = New System.Drawing.Point(160, 70)
        Me.TextBoxReg.MaxLength = 20
        Me.TextBoxReg.Name = "TextBoxReg"
        Me.TextBoxReg.ReadOnly = True
        Me.TextBoxReg.Size = New System.Drawing.Size(60, 19)
        Me.TextBoxReg.TabIndex = 3
        Me.TextBoxReg.Visible = False
        '
        'TextBox313
        '
        Me.TextBox313.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox313.Location = New System.Drawing.Point(90, 70)
        Me.TextBox313.MaxLength = 8
        Me.TextBox313.Name = "TextBox313"
        Me.TextBox313.Size = New System.Drawing.Size(60, 19)
        Me.TextBox313.TabIndex = 3
        '
        'TextBox312
        '
        Me.TextBox312.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextBox312.Location = New System.Drawing.Point(90, 45)
        Me.TextBox312.MaxLength = 100
        Me.TextBox312.Name = "TextBox312"
        Me.TextBox312.Size = New System.Drawing.Size(200, 19)
        Me.TextBox312.TabIndex = 2
        '
        'TextBox311
        '
        Me.TextBox311.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextBox311.Location = New System.Drawing.Point(90, 20)
        Me.TextBox311.MaxLength = 100
        Me.TextBox311.Name = "TextBox311"
        Me.TextBox311.Size = New System.Drawing.Size(200, 19)
        Me.TextBox311.TabIndex = 1
        '
        'Label318
        '
        Me.Label318.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label318.Location = New System.Drawing.Point(90, 168)
        Me.Label318.Name = "Label318"
        Me.Label318.Size = New System.Drawing.Size(280, 13)
        Me.Label318.TabIndex = 0
        Me.Label318.Text = "※お知らせがある場合、メールで配信いたします。"
        Me.Label318.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label317
        '
        Me.Label317.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label317.Location = New System.Drawing.Point(110, 185)
        Me.Label317.Name = "Label317"
        Me.Label317.Size = New System.Drawing.Size(180, 20)
        Me.Label317.TabIndex = 0
        Me.Label317.Text = "印は必須です。"
        Me.Label317.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(10, 145)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(20, 20)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "*"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(90, 185)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(20, 20)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "*"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label316
        '
        Me.Label316.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label316.Location = New System.Drawing.Point(30, 145)
        Me.Label316.Name = "Label316"
        Me.Label316.Size = New System.Drawing.Size(50, 20)
        Me.Label316.TabIndex = 0
        Me.Label316.Text = "email"
        Me.Label316.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label315
        '
        Me.Label315.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label315.Location = New System.Drawing.Point(10, 120)
        Me.Label315.Name = "Label315"
        Me.Label315.Size = New System.Drawing.Size(70, 20)
        Me.Label315.TabIndex = 0
        Me.Label315.Text = "電話番号"
        Me.Label315.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label314
        '
        Me.Label314.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label314.Location = New System.Drawing.Point(10, 95)
        Me.Label314.Name = "Label314"
        Me.Label314.Size = New System.Drawing.Size(70, 20)
        Me.Label314.TabIndex = 0
        Me.Label314.Text = "住所"
        Me.Label314.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label313
        '
        Me.Label313.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label313.Location = New System.Drawing.Point(10, 70)
        Me.Label313.Name = "Label313"
        Me.Label313.Size = New System.Drawing.Size(70, 20)
        Me.Label313.TabIndex = 0
        Me.Label313.Text = "〒"
        Me.Label313.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label312
        '
        Me.Label312.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label312.Location = New System.Drawing.Point(10, 45)
        Me.Label312.Name = "Label312"
        Me.Label312.Size = New System.Drawing.Size(70, 20)
        Me.Label312.TabIndex = 0
        Me.Label312.Text = "名前"
        Me.Label312.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label311
        '
        Me.Label311.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label311.Location = New System.Drawing.Point(10, 20)
        Me.Label311.Name = "Label311"
        Me.Label311.Size = New System.Drawing.Size(70, 20)
        Me.Label311.TabIndex = 0
        Me.Label311.Text = "会社名"
        Me.Label311.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(710, 170)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 24)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "データ件数" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "0件"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelErrorDisp
        '
        Me.LabelErrorDisp.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelErrorDisp.Location = New System.Drawing.Point(30, 30)
        Me.LabelErrorDisp.Name = "LabelErrorDisp"
        Me.LabelErrorDisp.Size = New System.Drawing.Size(300, 17)
        Me.LabelErrorDisp.TabIndex = 15
        Me.LabelErrorDisp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(710, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 24)
        Me.Label1.TabIndex = 14
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelErrorDisp2
        '
        Me.LabelErrorDisp2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelErrorDisp2.Location = New System.Drawing.Point(30, 180)
        Me.LabelErrorDisp2.Name = "LabelErrorDisp2"
        Me.LabelErrorDisp2.Size = New System.Drawing.Size(645, 48)
        Me.LabelErrorDisp2.TabIndex = 15
        Me.LabelErrorDisp2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(794, 294)
        Me.Controls.Add(Me.LabelErrorDisp2)
        Me.Controls.Add(Me.LabelErrorDisp)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.GroupBox31)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.GroupBox12)
        Me.Controls.Add(Me.GroupBox11)
        Me.Controls.Add(Me.GroupBox22)
        Me.Controls.Add(Me.GroupBox21)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.GroupBox31.ResumeLayout(False)
        Me.GroupBox31.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem_Set As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Help As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button212 As System.Windows.Forms.Button
    Friend WithEvents Button211 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox111 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    Friend WithEvents Label212 As System.Windows.Forms.Label
    Friend WithEvents TextBox212 As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripMenuItem_Protocol As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Mode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_File As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox121 As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripMenuItem_Want As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Doc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_About As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_End As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox22 As System.Windows.Forms.GroupBox
    Friend WithEvents Button222 As System.Windows.Forms.Button
    Friend WithEvents Button221 As System.Windows.Forms.Button
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox213 As System.Windows.Forms.TextBox
    Friend WithEvents Label213 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents SToolStripMenuItem_Save As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextBox122 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox31 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox311 As System.Windows.Forms.TextBox
    Friend WithEvents Label314 As System.Windows.Forms.Label
    Friend WithEvents Label313 As System.Windows.Forms.Label
    Friend WithEvents Label312 As System.Windows.Forms.Label
    Friend WithEvents Label311 As System.Windows.Forms.Label
    Friend WithEvents TextBox314 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox313 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox312 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox316 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox315 As System.Windows.Forms.TextBox
    Friend WithEvents Label316 As System.Windows.Forms.Label
    Friend WithEvents Label315 As System.Windows.Forms.Label
    Friend WithEvents Label317 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button312 As System.Windows.Forms.Button
    Friend WithEvents Button311 As System.Windows.Forms.Button
    Friend WithEvents TextBoxSV As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxReg As System.Windows.Forms.TextBox
    Friend WithEvents Label318 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LabelErrorDisp As System.Windows.Forms.Label
    Friend WithEvents ToolStripMenuItem_Uninst As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label211 As System.Windows.Forms.Label
    Friend WithEvents ComboBox211 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LabelErrorDisp2 As System.Windows.Forms.Label

End Class
