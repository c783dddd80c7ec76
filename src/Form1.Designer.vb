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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.shi1 = New System.Windows.Forms.TextBox()
        Me.shi2 = New System.Windows.Forms.TextBox()
        Me.shi3 = New System.Windows.Forms.TextBox()
        Me.shi4 = New System.Windows.Forms.TextBox()
        Me.shi5 = New System.Windows.Forms.TextBox()
        Me.shi6 = New System.Windows.Forms.TextBox()
        Me.shi10 = New System.Windows.Forms.TextBox()
        Me.shi9 = New System.Windows.Forms.TextBox()
        Me.shi8 = New System.Windows.Forms.TextBox()
        Me.shi7 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblcnt = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtMsg = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Cnt10 = New System.Windows.Forms.TextBox()
        Me.Cnt9 = New System.Windows.Forms.TextBox()
        Me.Cnt8 = New System.Windows.Forms.TextBox()
        Me.Cnt7 = New System.Windows.Forms.TextBox()
        Me.Cnt6 = New System.Windows.Forms.TextBox()
        Me.Cnt5 = New System.Windows.Forms.TextBox()
        Me.Cnt4 = New System.Windows.Forms.TextBox()
        Me.Cnt3 = New System.Windows.Forms.TextBox()
        Me.Cnt2 = New System.Windows.Forms.TextBox()
        Me.Cnt1 = New System.Windows.Forms.TextBox()
        Me.Up1 = New System.Windows.Forms.Button()
        Me.Up2 = New System.Windows.Forms.Button()
        Me.Up3 = New System.Windows.Forms.Button()
        Me.Up5 = New System.Windows.Forms.Button()
        Me.Up4 = New System.Windows.Forms.Button()
        Me.Up10 = New System.Windows.Forms.Button()
        Me.Up9 = New System.Windows.Forms.Button()
        Me.Up8 = New System.Windows.Forms.Button()
        Me.Up7 = New System.Windows.Forms.Button()
        Me.Up6 = New System.Windows.Forms.Button()
        Me.Dw10 = New System.Windows.Forms.Button()
        Me.Dw9 = New System.Windows.Forms.Button()
        Me.Dw8 = New System.Windows.Forms.Button()
        Me.Dw7 = New System.Windows.Forms.Button()
        Me.Dw6 = New System.Windows.Forms.Button()
        Me.Dw5 = New System.Windows.Forms.Button()
        Me.Dw4 = New System.Windows.Forms.Button()
        Me.Dw3 = New System.Windows.Forms.Button()
        Me.Dw2 = New System.Windows.Forms.Button()
        Me.Dw1 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ゲーム選択ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.開くToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.保存ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.妹ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ばじょんじょほToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'shi1
        '
        Me.shi1.Location = New System.Drawing.Point(31, 76)
        Me.shi1.Name = "shi1"
        Me.shi1.Size = New System.Drawing.Size(131, 19)
        Me.shi1.TabIndex = 10
        '
        'shi2
        '
        Me.shi2.Location = New System.Drawing.Point(31, 101)
        Me.shi2.Name = "shi2"
        Me.shi2.Size = New System.Drawing.Size(131, 19)
        Me.shi2.TabIndex = 11
        '
        'shi3
        '
        Me.shi3.Location = New System.Drawing.Point(31, 126)
        Me.shi3.Name = "shi3"
        Me.shi3.Size = New System.Drawing.Size(131, 19)
        Me.shi3.TabIndex = 12
        '
        'shi4
        '
        Me.shi4.Location = New System.Drawing.Point(31, 151)
        Me.shi4.Name = "shi4"
        Me.shi4.Size = New System.Drawing.Size(131, 19)
        Me.shi4.TabIndex = 13
        '
        'shi5
        '
        Me.shi5.Location = New System.Drawing.Point(31, 176)
        Me.shi5.Name = "shi5"
        Me.shi5.Size = New System.Drawing.Size(131, 19)
        Me.shi5.TabIndex = 14
        '
        'shi6
        '
        Me.shi6.Location = New System.Drawing.Point(31, 201)
        Me.shi6.Name = "shi6"
        Me.shi6.Size = New System.Drawing.Size(131, 19)
        Me.shi6.TabIndex = 15
        '
        'shi10
        '
        Me.shi10.Location = New System.Drawing.Point(31, 301)
        Me.shi10.Name = "shi10"
        Me.shi10.Size = New System.Drawing.Size(131, 19)
        Me.shi10.TabIndex = 19
        '
        'shi9
        '
        Me.shi9.Location = New System.Drawing.Point(31, 276)
        Me.shi9.Name = "shi9"
        Me.shi9.Size = New System.Drawing.Size(131, 19)
        Me.shi9.TabIndex = 18
        '
        'shi8
        '
        Me.shi8.Location = New System.Drawing.Point(31, 251)
        Me.shi8.Name = "shi8"
        Me.shi8.Size = New System.Drawing.Size(131, 19)
        Me.shi8.TabIndex = 17
        '
        'shi7
        '
        Me.shi7.Location = New System.Drawing.Point(31, 226)
        Me.shi7.Name = "shi7"
        Me.shi7.Size = New System.Drawing.Size(131, 19)
        Me.shi7.TabIndex = 16
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(166, 333)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 12)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "合計"
        '
        'lblcnt
        '
        Me.lblcnt.AutoSize = True
        Me.lblcnt.Location = New System.Drawing.Point(201, 332)
        Me.lblcnt.Name = "lblcnt"
        Me.lblcnt.Size = New System.Drawing.Size(11, 12)
        Me.lblcnt.TabIndex = 21
        Me.lblcnt.Text = "0"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(168, 348)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(110, 23)
        Me.Button1.TabIndex = 22
        Me.Button1.Text = "書き込み"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtMsg
        '
        Me.txtMsg.Location = New System.Drawing.Point(30, 52)
        Me.txtMsg.Name = "txtMsg"
        Me.txtMsg.Size = New System.Drawing.Size(244, 19)
        Me.txtMsg.TabIndex = 23
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(11, 12)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "『"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(274, 59)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(11, 12)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "』"
        '
        'Cnt10
        '
        Me.Cnt10.Location = New System.Drawing.Point(168, 301)
        Me.Cnt10.Name = "Cnt10"
        Me.Cnt10.Size = New System.Drawing.Size(54, 19)
        Me.Cnt10.TabIndex = 35
        Me.Cnt10.Text = "0"
        '
        'Cnt9
        '
        Me.Cnt9.Location = New System.Drawing.Point(168, 276)
        Me.Cnt9.Name = "Cnt9"
        Me.Cnt9.Size = New System.Drawing.Size(54, 19)
        Me.Cnt9.TabIndex = 34
        Me.Cnt9.Text = "0"
        '
        'Cnt8
        '
        Me.Cnt8.Location = New System.Drawing.Point(168, 251)
        Me.Cnt8.Name = "Cnt8"
        Me.Cnt8.Size = New System.Drawing.Size(54, 19)
        Me.Cnt8.TabIndex = 33
        Me.Cnt8.Text = "0"
        '
        'Cnt7
        '
        Me.Cnt7.Location = New System.Drawing.Point(168, 226)
        Me.Cnt7.Name = "Cnt7"
        Me.Cnt7.Size = New System.Drawing.Size(54, 19)
        Me.Cnt7.TabIndex = 32
        Me.Cnt7.Text = "0"
        '
        'Cnt6
        '
        Me.Cnt6.Location = New System.Drawing.Point(168, 201)
        Me.Cnt6.Name = "Cnt6"
        Me.Cnt6.Size = New System.Drawing.Size(54, 19)
        Me.Cnt6.TabIndex = 31
        Me.Cnt6.Text = "0"
        '
        'Cnt5
        '
        Me.Cnt5.Location = New System.Drawing.Point(168, 176)
        Me.Cnt5.Name = "Cnt5"
        Me.Cnt5.Size = New System.Drawing.Size(54, 19)
        Me.Cnt5.TabIndex = 30
        Me.Cnt5.Text = "0"
        '
        'Cnt4
        '
        Me.Cnt4.Location = New System.Drawing.Point(168, 151)
        Me.Cnt4.Name = "Cnt4"
        Me.Cnt4.Size = New System.Drawing.Size(54, 19)
        Me.Cnt4.TabIndex = 29
        Me.Cnt4.Text = "0"
        '
        'Cnt3
        '
        Me.Cnt3.Location = New System.Drawing.Point(168, 126)
        Me.Cnt3.Name = "Cnt3"
        Me.Cnt3.Size = New System.Drawing.Size(54, 19)
        Me.Cnt3.TabIndex = 28
        Me.Cnt3.Text = "0"
        '
        'Cnt2
        '
        Me.Cnt2.Location = New System.Drawing.Point(168, 101)
        Me.Cnt2.Name = "Cnt2"
        Me.Cnt2.Size = New System.Drawing.Size(54, 19)
        Me.Cnt2.TabIndex = 27
        Me.Cnt2.Text = "0"
        '
        'Cnt1
        '
        Me.Cnt1.Location = New System.Drawing.Point(168, 76)
        Me.Cnt1.Name = "Cnt1"
        Me.Cnt1.Size = New System.Drawing.Size(54, 19)
        Me.Cnt1.TabIndex = 26
        Me.Cnt1.Text = "0"
        '
        'Up1
        '
        Me.Up1.Location = New System.Drawing.Point(223, 74)
        Me.Up1.Name = "Up1"
        Me.Up1.Size = New System.Drawing.Size(30, 23)
        Me.Up1.TabIndex = 36
        Me.Up1.Text = "Up"
        Me.Up1.UseVisualStyleBackColor = True
        '
        'Up2
        '
        Me.Up2.Location = New System.Drawing.Point(223, 99)
        Me.Up2.Name = "Up2"
        Me.Up2.Size = New System.Drawing.Size(30, 23)
        Me.Up2.TabIndex = 37
        Me.Up2.Text = "Up"
        Me.Up2.UseVisualStyleBackColor = True
        '
        'Up3
        '
        Me.Up3.Location = New System.Drawing.Point(223, 124)
        Me.Up3.Name = "Up3"
        Me.Up3.Size = New System.Drawing.Size(30, 23)
        Me.Up3.TabIndex = 38
        Me.Up3.Text = "Up"
        Me.Up3.UseVisualStyleBackColor = True
        '
        'Up5
        '
        Me.Up5.Location = New System.Drawing.Point(223, 174)
        Me.Up5.Name = "Up5"
        Me.Up5.Size = New System.Drawing.Size(30, 23)
        Me.Up5.TabIndex = 40
        Me.Up5.Text = "Up"
        Me.Up5.UseVisualStyleBackColor = True
        '
        'Up4
        '
        Me.Up4.Location = New System.Drawing.Point(223, 149)
        Me.Up4.Name = "Up4"
        Me.Up4.Size = New System.Drawing.Size(30, 23)
        Me.Up4.TabIndex = 39
        Me.Up4.Text = "Up"
        Me.Up4.UseVisualStyleBackColor = True
        '
        'Up10
        '
        Me.Up10.Location = New System.Drawing.Point(223, 299)
        Me.Up10.Name = "Up10"
        Me.Up10.Size = New System.Drawing.Size(30, 23)
        Me.Up10.TabIndex = 45
        Me.Up10.Text = "Up"
        Me.Up10.UseVisualStyleBackColor = True
        '
        'Up9
        '
        Me.Up9.Location = New System.Drawing.Point(223, 274)
        Me.Up9.Name = "Up9"
        Me.Up9.Size = New System.Drawing.Size(30, 23)
        Me.Up9.TabIndex = 44
        Me.Up9.Text = "Up"
        Me.Up9.UseVisualStyleBackColor = True
        '
        'Up8
        '
        Me.Up8.Location = New System.Drawing.Point(223, 249)
        Me.Up8.Name = "Up8"
        Me.Up8.Size = New System.Drawing.Size(30, 23)
        Me.Up8.TabIndex = 43
        Me.Up8.Text = "Up"
        Me.Up8.UseVisualStyleBackColor = True
        '
        'Up7
        '
        Me.Up7.Location = New System.Drawing.Point(223, 224)
        Me.Up7.Name = "Up7"
        Me.Up7.Size = New System.Drawing.Size(30, 23)
        Me.Up7.TabIndex = 42
        Me.Up7.Text = "Up"
        Me.Up7.UseVisualStyleBackColor = True
        '
        'Up6
        '
        Me.Up6.Location = New System.Drawing.Point(223, 199)
        Me.Up6.Name = "Up6"
        Me.Up6.Size = New System.Drawing.Size(30, 23)
        Me.Up6.TabIndex = 41
        Me.Up6.Text = "Up"
        Me.Up6.UseVisualStyleBackColor = True
        '
        'Dw10
        '
        Me.Dw10.Location = New System.Drawing.Point(252, 299)
        Me.Dw10.Name = "Dw10"
        Me.Dw10.Size = New System.Drawing.Size(30, 23)
        Me.Dw10.TabIndex = 55
        Me.Dw10.Text = "Dw"
        Me.Dw10.UseVisualStyleBackColor = True
        '
        'Dw9
        '
        Me.Dw9.Location = New System.Drawing.Point(252, 274)
        Me.Dw9.Name = "Dw9"
        Me.Dw9.Size = New System.Drawing.Size(30, 23)
        Me.Dw9.TabIndex = 54
        Me.Dw9.Text = "Dw"
        Me.Dw9.UseVisualStyleBackColor = True
        '
        'Dw8
        '
        Me.Dw8.Location = New System.Drawing.Point(252, 249)
        Me.Dw8.Name = "Dw8"
        Me.Dw8.Size = New System.Drawing.Size(30, 23)
        Me.Dw8.TabIndex = 53
        Me.Dw8.Text = "Dw"
        Me.Dw8.UseVisualStyleBackColor = True
        '
        'Dw7
        '
        Me.Dw7.Location = New System.Drawing.Point(252, 224)
        Me.Dw7.Name = "Dw7"
        Me.Dw7.Size = New System.Drawing.Size(30, 23)
        Me.Dw7.TabIndex = 52
        Me.Dw7.Text = "Dw"
        Me.Dw7.UseVisualStyleBackColor = True
        '
        'Dw6
        '
        Me.Dw6.Location = New System.Drawing.Point(252, 199)
        Me.Dw6.Name = "Dw6"
        Me.Dw6.Size = New System.Drawing.Size(30, 23)
        Me.Dw6.TabIndex = 51
        Me.Dw6.Text = "Dw"
        Me.Dw6.UseVisualStyleBackColor = True
        '
        'Dw5
        '
        Me.Dw5.Location = New System.Drawing.Point(252, 174)
        Me.Dw5.Name = "Dw5"
        Me.Dw5.Size = New System.Drawing.Size(30, 23)
        Me.Dw5.TabIndex = 50
        Me.Dw5.Text = "Dw"
        Me.Dw5.UseVisualStyleBackColor = True
        '
        'Dw4
        '
        Me.Dw4.Location = New System.Drawing.Point(252, 149)
        Me.Dw4.Name = "Dw4"
        Me.Dw4.Size = New System.Drawing.Size(30, 23)
        Me.Dw4.TabIndex = 49
        Me.Dw4.Text = "Dw"
        Me.Dw4.UseVisualStyleBackColor = True
        '
        'Dw3
        '
        Me.Dw3.Location = New System.Drawing.Point(252, 124)
        Me.Dw3.Name = "Dw3"
        Me.Dw3.Size = New System.Drawing.Size(30, 23)
        Me.Dw3.TabIndex = 48
        Me.Dw3.Text = "Dw"
        Me.Dw3.UseVisualStyleBackColor = True
        '
        'Dw2
        '
        Me.Dw2.Location = New System.Drawing.Point(252, 99)
        Me.Dw2.Name = "Dw2"
        Me.Dw2.Size = New System.Drawing.Size(30, 23)
        Me.Dw2.TabIndex = 47
        Me.Dw2.Text = "Dw"
        Me.Dw2.UseVisualStyleBackColor = True
        '
        'Dw1
        '
        Me.Dw1.Location = New System.Drawing.Point(252, 74)
        Me.Dw1.Name = "Dw1"
        Me.Dw1.Size = New System.Drawing.Size(30, 23)
        Me.Dw1.TabIndex = 46
        Me.Dw1.Text = "Dw"
        Me.Dw1.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(235, 332)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 12)
        Me.Label5.TabIndex = 56
        Me.Label5.Text = "ティウン"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ゲーム選択ToolStripMenuItem, Me.妹ToolStripMenuItem, Me.ばじょんじょほToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(299, 24)
        Me.MenuStrip1.TabIndex = 57
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ゲーム選択ToolStripMenuItem
        '
        Me.ゲーム選択ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.開くToolStripMenuItem, Me.保存ToolStripMenuItem})
        Me.ゲーム選択ToolStripMenuItem.Name = "ゲーム選択ToolStripMenuItem"
        Me.ゲーム選択ToolStripMenuItem.Size = New System.Drawing.Size(75, 20)
        Me.ゲーム選択ToolStripMenuItem.Text = "ファイル選択"
        '
        '開くToolStripMenuItem
        '
        Me.開くToolStripMenuItem.Name = "開くToolStripMenuItem"
        Me.開くToolStripMenuItem.Size = New System.Drawing.Size(94, 22)
        Me.開くToolStripMenuItem.Text = "開く"
        '
        '保存ToolStripMenuItem
        '
        Me.保存ToolStripMenuItem.Name = "保存ToolStripMenuItem"
        Me.保存ToolStripMenuItem.Size = New System.Drawing.Size(94, 22)
        Me.保存ToolStripMenuItem.Text = "保存"
        '
        '妹ToolStripMenuItem
        '
        Me.妹ToolStripMenuItem.Name = "妹ToolStripMenuItem"
        Me.妹ToolStripMenuItem.Size = New System.Drawing.Size(29, 20)
        Me.妹ToolStripMenuItem.Text = "妹"
        '
        'ばじょんじょほToolStripMenuItem
        '
        Me.ばじょんじょほToolStripMenuItem.Name = "ばじょんじょほToolStripMenuItem"
        Me.ばじょんじょほToolStripMenuItem.Size = New System.Drawing.Size(79, 20)
        Me.ばじょんじょほToolStripMenuItem.Text = "ばじょんじょほ"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 377)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(299, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 58
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(129, 17)
        Me.ToolStripStatusLabel1.Text = "（･∀･）ｺｺﾊ ﾄﾚｰｽｶﾞﾒｰﾝ!!"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(50, 27)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 19)
        Me.TextBox1.TabIndex = 59
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 12)
        Me.Label2.TabIndex = 60
        Me.Label2.Text = "スレNo"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(13, 79)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(11, 12)
        Me.Label6.TabIndex = 61
        Me.Label6.Text = "1"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(14, 104)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(11, 12)
        Me.Label7.TabIndex = 62
        Me.Label7.Text = "2"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(14, 154)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(11, 12)
        Me.Label8.TabIndex = 64
        Me.Label8.Text = "4"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(13, 129)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(11, 12)
        Me.Label9.TabIndex = 63
        Me.Label9.Text = "3"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(14, 204)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(11, 12)
        Me.Label10.TabIndex = 66
        Me.Label10.Text = "6"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(13, 179)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(11, 12)
        Me.Label11.TabIndex = 65
        Me.Label11.Text = "5"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(14, 254)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(11, 12)
        Me.Label12.TabIndex = 68
        Me.Label12.Text = "8"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(13, 229)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(11, 12)
        Me.Label13.TabIndex = 67
        Me.Label13.Text = "7"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(8, 304)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(17, 12)
        Me.Label14.TabIndex = 70
        Me.Label14.Text = "10"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(14, 279)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(11, 12)
        Me.Label15.TabIndex = 69
        Me.Label15.Text = "9"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(187, 26)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(100, 19)
        Me.txtName.TabIndex = 71
        Me.txtName.Text = "葬儀屋"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(152, 30)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(34, 12)
        Me.Label16.TabIndex = 72
        Me.Label16.Text = "Name"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(28, 352)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(122, 16)
        Me.CheckBox1.TabIndex = 73
        Me.CheckBox1.Text = "コメントのみ書き込み"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(299, 399)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Dw10)
        Me.Controls.Add(Me.Dw9)
        Me.Controls.Add(Me.Dw8)
        Me.Controls.Add(Me.Dw7)
        Me.Controls.Add(Me.Dw6)
        Me.Controls.Add(Me.Dw5)
        Me.Controls.Add(Me.Dw4)
        Me.Controls.Add(Me.Dw3)
        Me.Controls.Add(Me.Dw2)
        Me.Controls.Add(Me.Dw1)
        Me.Controls.Add(Me.Up10)
        Me.Controls.Add(Me.Up9)
        Me.Controls.Add(Me.Up8)
        Me.Controls.Add(Me.Up7)
        Me.Controls.Add(Me.Up6)
        Me.Controls.Add(Me.Up5)
        Me.Controls.Add(Me.Up4)
        Me.Controls.Add(Me.Up3)
        Me.Controls.Add(Me.Up2)
        Me.Controls.Add(Me.Up1)
        Me.Controls.Add(Me.Cnt10)
        Me.Controls.Add(Me.Cnt9)
        Me.Controls.Add(Me.Cnt8)
        Me.Controls.Add(Me.Cnt7)
        Me.Controls.Add(Me.Cnt6)
        Me.Controls.Add(Me.Cnt5)
        Me.Controls.Add(Me.Cnt4)
        Me.Controls.Add(Me.Cnt3)
        Me.Controls.Add(Me.Cnt2)
        Me.Controls.Add(Me.Cnt1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtMsg)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.lblcnt)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.shi10)
        Me.Controls.Add(Me.shi9)
        Me.Controls.Add(Me.shi8)
        Me.Controls.Add(Me.shi7)
        Me.Controls.Add(Me.shi6)
        Me.Controls.Add(Me.shi5)
        Me.Controls.Add(Me.shi4)
        Me.Controls.Add(Me.shi3)
        Me.Controls.Add(Me.shi2)
        Me.Controls.Add(Me.shi1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.Text = "葬儀屋ツール　妹"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents shi1 As System.Windows.Forms.TextBox
    Friend WithEvents shi2 As System.Windows.Forms.TextBox
    Friend WithEvents shi3 As System.Windows.Forms.TextBox
    Friend WithEvents shi4 As System.Windows.Forms.TextBox
    Friend WithEvents shi5 As System.Windows.Forms.TextBox
    Friend WithEvents shi6 As System.Windows.Forms.TextBox
    Friend WithEvents shi10 As System.Windows.Forms.TextBox
    Friend WithEvents shi9 As System.Windows.Forms.TextBox
    Friend WithEvents shi8 As System.Windows.Forms.TextBox
    Friend WithEvents shi7 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblcnt As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtMsg As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Cnt10 As System.Windows.Forms.TextBox
    Friend WithEvents Cnt9 As System.Windows.Forms.TextBox
    Friend WithEvents Cnt8 As System.Windows.Forms.TextBox
    Friend WithEvents Cnt7 As System.Windows.Forms.TextBox
    Friend WithEvents Cnt6 As System.Windows.Forms.TextBox
    Friend WithEvents Cnt5 As System.Windows.Forms.TextBox
    Friend WithEvents Cnt4 As System.Windows.Forms.TextBox
    Friend WithEvents Cnt3 As System.Windows.Forms.TextBox
    Friend WithEvents Cnt2 As System.Windows.Forms.TextBox
    Friend WithEvents Cnt1 As System.Windows.Forms.TextBox
    Friend WithEvents Up1 As System.Windows.Forms.Button
    Friend WithEvents Up2 As System.Windows.Forms.Button
    Friend WithEvents Up3 As System.Windows.Forms.Button
    Friend WithEvents Up5 As System.Windows.Forms.Button
    Friend WithEvents Up4 As System.Windows.Forms.Button
    Friend WithEvents Up10 As System.Windows.Forms.Button
    Friend WithEvents Up9 As System.Windows.Forms.Button
    Friend WithEvents Up8 As System.Windows.Forms.Button
    Friend WithEvents Up7 As System.Windows.Forms.Button
    Friend WithEvents Up6 As System.Windows.Forms.Button
    Friend WithEvents Dw10 As System.Windows.Forms.Button
    Friend WithEvents Dw9 As System.Windows.Forms.Button
    Friend WithEvents Dw8 As System.Windows.Forms.Button
    Friend WithEvents Dw7 As System.Windows.Forms.Button
    Friend WithEvents Dw6 As System.Windows.Forms.Button
    Friend WithEvents Dw5 As System.Windows.Forms.Button
    Friend WithEvents Dw4 As System.Windows.Forms.Button
    Friend WithEvents Dw3 As System.Windows.Forms.Button
    Friend WithEvents Dw2 As System.Windows.Forms.Button
    Friend WithEvents Dw1 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ゲーム選択ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 開くToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 妹ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents 保存ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ばじょんじょほToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox

End Class
