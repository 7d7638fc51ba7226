Partial Class Form1
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New ComponentModel.Container()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(Form1))
        ListBox1 = New ListBox()
        TabControl1 = New TabControl()
        TabPage1 = New TabPage()
        tbLANBENEX = New TextBox()
        tbKana = New TextBox()
        tbIVD = New TextBox()
        btIVS検索 = New Button()
        btKana検索 = New Button()
        btIVD検索 = New Button()
        TabPage2 = New TabPage()
        btUnicodeIVS検索 = New Button()
        lbUnicode = New Label()
        tbUnicode = New TextBox()
        TabPage3 = New TabPage()
        btMJNumberIVS検索 = New Button()
        lbMJNumber = New Label()
        tbMJNumber = New TextBox()
        TabPage4 = New TabPage()
        btKosekiIVS検索 = New Button()
        lbKoseki = New Label()
        tbKoseki = New TextBox()
        TabPage5 = New TabPage()
        btJuukiIVS検索 = New Button()
        lbJuuki = New Label()
        tbJuuki = New TextBox()
        tbSearchCount = New TextBox()
        FlowLayoutPanel1 = New FlowLayoutPanel()
        ContextMenuStrip1 = New ContextMenuStrip(components)
        tsmPNGLink1 = New ToolStripMenuItem()
        tsmCopyPUP1 = New ToolStripMenuItem()
        tsmMJNumberCopy1 = New ToolStripMenuItem()
        btBushuSoukaku = New Button()
        tbYomi = New TextBox()
        btRoma = New Button()
        tbRoma = New TextBox()
        tbKaten = New TextBox()
        FlowLayoutPanel2 = New FlowLayoutPanel()
        ToolTip1 = New ToolTip(components)
        lbSoukaku = New Label()
        lbYomi = New Label()
        cmbBushu = New ComboBox()
        cmbSoukaku = New ComboBox()
        btKatakana = New Button()
        btHiragana = New Button()
        tbBushuYomiCount = New TextBox()
        tbCharInfo = New TextBox()
        NumUpDown = New NumericUpDown()
        tbNUMMax = New TextBox()
        ListBox2 = New ListBox()
        btBushuIndexTable2 = New Button()
        btBushuClear = New Button()
        btSoukakuClear = New Button()
        btYomiClear = New Button()
        ContextMenuStrip2 = New ContextMenuStrip(components)
        tsmCopy2 = New ToolStripMenuItem()
        tsmCopyLANBENEX2 = New ToolStripMenuItem()
        tsmMJNumberCopy2 = New ToolStripMenuItem()
        tsmLANBENEXExpansion = New ToolStripMenuItem()
        ToolTip2 = New ToolTip(components)
        tbString = New TextBox()
        btIVDSplit = New Button()
        btKanaSplit = New Button()
        ContextMenuStrip3 = New ContextMenuStrip(components)
        tsmCopyLANBENEX3 = New ToolStripMenuItem()
        tsmIVDExpansion = New ToolStripMenuItem()
        cbIVD = New CheckBox()
        btKanaIndexTable = New Button()
        Label5 = New Label()
        Button1 = New Button()
        cbKana = New CheckBox()
        rbIVD = New RadioButton()
        rbKana = New RadioButton()
        rbLANBENEX = New RadioButton()
        llbVersion = New LinkLabel()
        btFormat = New Button()
        lbNUMMax = New Label()
        lbBushuYomiCount = New Label()
        lbCharInfo = New Label()
        lbSearchCount = New Label()
        ListBox3 = New ListBox()
        ContextMenuStrip4 = New ContextMenuStrip(components)
        tsmPNGLink4 = New ToolStripMenuItem()
        ContextMenuStrip5 = New ContextMenuStrip(components)
        tsmPNGLink5 = New ToolStripMenuItem()
        tsmCopyHentaiKana = New ToolStripMenuItem()
        tsmMJNumberCopy3 = New ToolStripMenuItem()
        tsmKokukenLink = New ToolStripMenuItem()
        tsmHentaiExpansion = New ToolStripMenuItem()
        btBushuIndexTable = New Button()
        BT_GJListView = New Button()
        TabControl1.SuspendLayout()
        TabPage1.SuspendLayout()
        TabPage2.SuspendLayout()
        TabPage3.SuspendLayout()
        TabPage4.SuspendLayout()
        TabPage5.SuspendLayout()
        ContextMenuStrip1.SuspendLayout()
        CType(NumUpDown, ComponentModel.ISupportInitialize).BeginInit()
        ContextMenuStrip2.SuspendLayout()
        ContextMenuStrip3.SuspendLayout()
        ContextMenuStrip4.SuspendLayout()
        ContextMenuStrip5.SuspendLayout()
        SuspendLayout()
        ' 
        ' ListBox1
        ' 
        ListBox1.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        ListBox1.Font = New Drawing.Font("IPAmj明朝", 12F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        ListBox1.FormattingEnabled = True
        ListBox1.HorizontalScrollbar = True
        ListBox1.ItemHeight = 19
        ListBox1.Location = New Drawing.Point(813, 294)
        ListBox1.Name = "ListBox1"
        ListBox1.Size = New Drawing.Size(1, 61)
        ListBox1.TabIndex = 141
        ' 
        ' TabControl1
        ' 
        TabControl1.Controls.Add(TabPage1)
        TabControl1.Controls.Add(TabPage2)
        TabControl1.Controls.Add(TabPage3)
        TabControl1.Controls.Add(TabPage4)
        TabControl1.Controls.Add(TabPage5)
        TabControl1.Font = New Drawing.Font(SFONT, 9F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        TabControl1.Location = New Drawing.Point(2, 3)
        TabControl1.Name = "TabControl1"
        TabControl1.SelectedIndex = 0
        TabControl1.Size = New Drawing.Size(393, 105)
        TabControl1.TabIndex = 120
        ' 
        ' TabPage1
        ' 
        TabPage1.BackColor = Drawing.SystemColors.Control
        TabPage1.Controls.Add(tbLANBENEX)
        TabPage1.Controls.Add(tbKana)
        TabPage1.Controls.Add(tbIVD)
        TabPage1.Controls.Add(btIVS検索)
        TabPage1.Controls.Add(btKana検索)
        TabPage1.Controls.Add(btIVD検索)
        TabPage1.Location = New Drawing.Point(4, 27)
        TabPage1.Margin = New Padding(0)
        TabPage1.Name = "TabPage1"
        TabPage1.Padding = New Padding(3)
        TabPage1.Size = New Drawing.Size(385, 74)
        TabPage1.TabIndex = 0
        TabPage1.Text = "文字検索"
        ' 
        ' tbLANBENEX
        ' 
        tbLANBENEX.Font = New Drawing.Font("IPAmj明朝", 20.25F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        tbLANBENEX.ImeMode = ImeMode.Hiragana
        tbLANBENEX.Location = New Drawing.Point(28, 19)
        tbLANBENEX.Name = "tbLANBENEX"
        tbLANBENEX.Size = New Drawing.Size(234, 40)
        tbLANBENEX.TabIndex = 0
        tbLANBENEX.Text = "邊葛"
        ' 
        ' tbKana
        ' 
        tbKana.Font = New Drawing.Font("IPAmj明朝", 18F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        tbKana.ImeMode = ImeMode.Hiragana
        tbKana.Location = New Drawing.Point(28, 20)
        tbKana.Name = "tbKana"
        tbKana.Size = New Drawing.Size(234, 36)
        tbKana.TabIndex = 192
        ' 
        ' tbIVD
        ' 
        tbIVD.Font = New Drawing.Font("Microsoft Sans Serif", 20.25F)
        tbIVD.ImeMode = ImeMode.Hiragana
        tbIVD.Location = New Drawing.Point(28, 16)
        tbIVD.Name = "tbIVD"
        tbIVD.Size = New Drawing.Size(234, 38)
        tbIVD.TabIndex = 193
        tbIVD.Text = "邊葛"
        ' 
        ' btIVS検索
        ' 
        btIVS検索.Font = New Drawing.Font(SFONT, 9.75F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        btIVS検索.Location = New Drawing.Point(286, 17)
        btIVS検索.Name = "btIVS検索"
        btIVS検索.Size = New Drawing.Size(74, 40)
        btIVS検索.TabIndex = 143
        btIVS検索.Text = "検索"
        btIVS検索.UseVisualStyleBackColor = True
        ' 
        ' btKana検索
        ' 
        btKana検索.Font = New Drawing.Font(SFONT, 9.75F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        btKana検索.Location = New Drawing.Point(286, 17)
        btKana検索.Name = "btKana検索"
        btKana検索.Size = New Drawing.Size(74, 40)
        btKana検索.TabIndex = 191
        btKana検索.Text = "仮名検索"
        btKana検索.UseVisualStyleBackColor = True
        ' 
        ' btIVD検索
        ' 
        btIVD検索.Font = New Drawing.Font(SFONT, 9.75F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        btIVD検索.Location = New Drawing.Point(286, 16)
        btIVD検索.Name = "btIVD検索"
        btIVD検索.Size = New Drawing.Size(74, 40)
        btIVD検索.TabIndex = 189
        btIVD検索.Text = "IVD検索"
        btIVD検索.UseVisualStyleBackColor = True
        ' 
        ' TabPage2
        ' 
        TabPage2.BackColor = Drawing.SystemColors.Control
        TabPage2.Controls.Add(btUnicodeIVS検索)
        TabPage2.Controls.Add(lbUnicode)
        TabPage2.Controls.Add(tbUnicode)
        TabPage2.Location = New Drawing.Point(4, 27)
        TabPage2.Margin = New Padding(0)
        TabPage2.Name = "TabPage2"
        TabPage2.Padding = New Padding(3)
        TabPage2.Size = New Drawing.Size(385, 74)
        TabPage2.TabIndex = 1
        TabPage2.Text = "UCSコード"
        ' 
        ' btUnicodeIVS検索
        ' 
        btUnicodeIVS検索.Font = New Drawing.Font(SFONT, 9F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        btUnicodeIVS検索.Location = New Drawing.Point(280, 19)
        btUnicodeIVS検索.Name = "btUnicodeIVS検索"
        btUnicodeIVS検索.Size = New Drawing.Size(70, 30)
        btUnicodeIVS検索.TabIndex = 96
        btUnicodeIVS検索.Text = "検索"
        btUnicodeIVS検索.UseVisualStyleBackColor = True
        ' 
        ' lbUnicode
        ' 
        lbUnicode.AutoSize = True
        lbUnicode.Font = New Drawing.Font(SFONT, 11.25F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        lbUnicode.Location = New Drawing.Point(40, 22)
        lbUnicode.Name = "lbUnicode"
        lbUnicode.Size = New Drawing.Size(33, 23)
        lbUnicode.TabIndex = 95
        lbUnicode.Text = "U+"
        ' 
        ' tbUnicode
        ' 
        tbUnicode.Font = New Drawing.Font("IPAmj明朝", 12F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        tbUnicode.ImeMode = ImeMode.Off
        tbUnicode.Location = New Drawing.Point(79, 19)
        tbUnicode.Name = "tbUnicode"
        tbUnicode.Size = New Drawing.Size(172, 27)
        tbUnicode.TabIndex = 94
        tbUnicode.Text = "85E4"
        ' 
        ' TabPage3
        ' 
        TabPage3.BackColor = Drawing.SystemColors.Control
        TabPage3.Controls.Add(btMJNumberIVS検索)
        TabPage3.Controls.Add(lbMJNumber)
        TabPage3.Controls.Add(tbMJNumber)
        TabPage3.Location = New Drawing.Point(4, 27)
        TabPage3.Name = "TabPage3"
        TabPage3.Size = New Drawing.Size(385, 74)
        TabPage3.TabIndex = 2
        TabPage3.Text = "文字図形名"
        ' 
        ' btMJNumberIVS検索
        ' 
        btMJNumberIVS検索.Font = New Drawing.Font(SFONT, 9F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        btMJNumberIVS検索.Location = New Drawing.Point(280, 19)
        btMJNumberIVS検索.Name = "btMJNumberIVS検索"
        btMJNumberIVS検索.Size = New Drawing.Size(70, 30)
        btMJNumberIVS検索.TabIndex = 99
        btMJNumberIVS検索.Text = "検索"
        btMJNumberIVS検索.UseVisualStyleBackColor = True
        ' 
        ' lbMJNumber
        ' 
        lbMJNumber.AutoSize = True
        lbMJNumber.Font = New Drawing.Font(SFONT, 9.75F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        lbMJNumber.Location = New Drawing.Point(22, 22)
        lbMJNumber.Name = "lbMJNumber"
        lbMJNumber.Size = New Drawing.Size(54, 20)
        lbMJNumber.TabIndex = 98
        lbMJNumber.Text = "MJ・GJ"
        ' 
        ' tbMJNumber
        ' 
        tbMJNumber.Font = New Drawing.Font("IPAmj明朝", 12F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        tbMJNumber.ImeMode = ImeMode.Off
        tbMJNumber.Location = New Drawing.Point(87, 18)
        tbMJNumber.Name = "tbMJNumber"
        tbMJNumber.Size = New Drawing.Size(162, 27)
        tbMJNumber.TabIndex = 97
        tbMJNumber.Text = "GJ000089"
        ' 
        ' TabPage4
        ' 
        TabPage4.BackColor = Drawing.SystemColors.Control
        TabPage4.Controls.Add(btKosekiIVS検索)
        TabPage4.Controls.Add(lbKoseki)
        TabPage4.Controls.Add(tbKoseki)
        TabPage4.Location = New Drawing.Point(4, 27)
        TabPage4.Name = "TabPage4"
        TabPage4.Size = New Drawing.Size(385, 74)
        TabPage4.TabIndex = 3
        TabPage4.Text = "戸籍番号"
        ' 
        ' btKosekiIVS検索
        ' 
        btKosekiIVS検索.Font = New Drawing.Font(SFONT, 9F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        btKosekiIVS検索.Location = New Drawing.Point(280, 19)
        btKosekiIVS検索.Name = "btKosekiIVS検索"
        btKosekiIVS検索.Size = New Drawing.Size(70, 30)
        btKosekiIVS検索.TabIndex = 105
        btKosekiIVS検索.Text = "検索"
        btKosekiIVS検索.UseVisualStyleBackColor = True
        ' 
        ' lbKoseki
        ' 
        lbKoseki.AutoSize = True
        lbKoseki.Font = New Drawing.Font(SFONT, 9F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        lbKoseki.Location = New Drawing.Point(35, 24)
        lbKoseki.Name = "lbKoseki"
        lbKoseki.Size = New Drawing.Size(32, 18)
        lbKoseki.TabIndex = 104
        lbKoseki.Text = "番号"
        ' 
        ' tbKoseki
        ' 
        tbKoseki.Font = New Drawing.Font("IPAmj明朝", 12F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        tbKoseki.ImeMode = ImeMode.Off
        tbKoseki.Location = New Drawing.Point(77, 19)
        tbKoseki.Name = "tbKoseki"
        tbKoseki.Size = New Drawing.Size(182, 27)
        tbKoseki.TabIndex = 103
        tbKoseki.Text = "044800"
        ' 
        ' TabPage5
        ' 
        TabPage5.BackColor = Drawing.SystemColors.Control
        TabPage5.Controls.Add(btJuukiIVS検索)
        TabPage5.Controls.Add(lbJuuki)
        TabPage5.Controls.Add(tbJuuki)
        TabPage5.Location = New Drawing.Point(4, 27)
        TabPage5.Name = "TabPage5"
        TabPage5.Size = New Drawing.Size(385, 74)
        TabPage5.TabIndex = 4
        TabPage5.Text = "住基コード"
        ' 
        ' btJuukiIVS検索
        ' 
        btJuukiIVS検索.Font = New Drawing.Font(SFONT, 9F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        btJuukiIVS検索.Location = New Drawing.Point(280, 19)
        btJuukiIVS検索.Name = "btJuukiIVS検索"
        btJuukiIVS検索.Size = New Drawing.Size(70, 30)
        btJuukiIVS検索.TabIndex = 102
        btJuukiIVS検索.Text = "検索"
        btJuukiIVS検索.UseVisualStyleBackColor = True
        ' 
        ' lbJuuki
        ' 
        lbJuuki.AutoSize = True
        lbJuuki.Font = New Drawing.Font(SFONT, 11.25F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        lbJuuki.Location = New Drawing.Point(40, 22)
        lbJuuki.Name = "lbJuuki"
        lbJuuki.Size = New Drawing.Size(29, 23)
        lbJuuki.TabIndex = 101
        lbJuuki.Text = "J+"
        ' 
        ' tbJuuki
        ' 
        tbJuuki.Font = New Drawing.Font("IPAmj明朝", 12F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        tbJuuki.ImeMode = ImeMode.Off
        tbJuuki.Location = New Drawing.Point(77, 20)
        tbJuuki.Name = "tbJuuki"
        tbJuuki.Size = New Drawing.Size(182, 27)
        tbJuuki.TabIndex = 100
        tbJuuki.Text = "BD27"
        ' 
        ' tbSearchCount
        ' 
        tbSearchCount.BackColor = Drawing.SystemColors.Control
        tbSearchCount.BorderStyle = BorderStyle.None
        tbSearchCount.Font = New Drawing.Font(SFONT, 8.25F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        tbSearchCount.Location = New Drawing.Point(1025, 517)
        tbSearchCount.Name = "tbSearchCount"
        tbSearchCount.Size = New Drawing.Size(48, 17)
        tbSearchCount.TabIndex = 170
        tbSearchCount.Text = "ccccc"
        tbSearchCount.TextAlign = HorizontalAlignment.Center
        ' 
        ' FlowLayoutPanel1
        ' 
        FlowLayoutPanel1.AutoScroll = True
        FlowLayoutPanel1.BorderStyle = BorderStyle.FixedSingle
        FlowLayoutPanel1.Location = New Drawing.Point(3, 106)
        FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        FlowLayoutPanel1.Size = New Drawing.Size(392, 442)
        FlowLayoutPanel1.TabIndex = 122
        ' 
        ' ContextMenuStrip1
        ' 
        ContextMenuStrip1.ImageScalingSize = New Drawing.Size(20, 20)
        ContextMenuStrip1.Items.AddRange(New ToolStripItem() {tsmPNGLink1, tsmCopyPUP1, tsmMJNumberCopy1})
        ContextMenuStrip1.Name = "ContextMenuStrip1"
        ContextMenuStrip1.Size = New Drawing.Size(142, 70)
        ' 
        ' tsmPNGLink1
        ' 
        tsmPNGLink1.Name = "tsmPNGLink1"
        tsmPNGLink1.Size = New Drawing.Size(141, 22)
        tsmPNGLink1.Text = "PNG画像"
        ' 
        ' tsmCopyPUP1
        ' 
        tsmCopyPUP1.Name = "tsmCopyPUP1"
        tsmCopyPUP1.Size = New Drawing.Size(141, 22)
        tsmCopyPUP1.Text = "コピー(PUP)"
        ' 
        ' tsmMJNumberCopy1
        ' 
        tsmMJNumberCopy1.Name = "tsmMJNumberCopy1"
        tsmMJNumberCopy1.Size = New Drawing.Size(141, 22)
        tsmMJNumberCopy1.Text = "MJ番号 コピー"
        ' 
        ' btBushuSoukaku
        ' 
        btBushuSoukaku.Font = New Drawing.Font(SFONT, 9.75F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        btBushuSoukaku.Location = New Drawing.Point(690, 36)
        btBushuSoukaku.Name = "btBushuSoukaku"
        btBushuSoukaku.Size = New Drawing.Size(74, 36)
        btBushuSoukaku.TabIndex = 145
        btBushuSoukaku.Text = "辞書検索"
        btBushuSoukaku.UseVisualStyleBackColor = True
        ' 
        ' tbYomi
        ' 
        tbYomi.Font = New Drawing.Font(SFONT, 9.75F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        tbYomi.ImeMode = ImeMode.Hiragana
        tbYomi.Location = New Drawing.Point(475, 72)
        tbYomi.Name = "tbYomi"
        tbYomi.Size = New Drawing.Size(158, 27)
        tbYomi.TabIndex = 149
        ' 
        ' btRoma
        ' 
        btRoma.Font = New Drawing.Font(SFONT, 9.75F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        btRoma.Location = New Drawing.Point(812, 109)
        btRoma.Name = "btRoma"
        btRoma.Size = New Drawing.Size(113, 39)
        btRoma.TabIndex = 151
        btRoma.Text = "結合文字"
        btRoma.UseVisualStyleBackColor = True
        ' 
        ' tbRoma
        ' 
        tbRoma.Font = New Drawing.Font("MS UI Gothic", 12F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        tbRoma.Location = New Drawing.Point(813, 80)
        tbRoma.Name = "tbRoma"
        tbRoma.Size = New Drawing.Size(113, 23)
        tbRoma.TabIndex = 152
        tbRoma.Text = "0075,0304"
        ' 
        ' tbKaten
        ' 
        tbKaten.Font = New Drawing.Font("ＭＳ 明朝", 24F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        tbKaten.ImeMode = ImeMode.Hiragana
        tbKaten.Location = New Drawing.Point(813, 154)
        tbKaten.Name = "tbKaten"
        tbKaten.Size = New Drawing.Size(113, 39)
        tbKaten.TabIndex = 153
        ' 
        ' FlowLayoutPanel2
        ' 
        FlowLayoutPanel2.AutoScroll = True
        FlowLayoutPanel2.BorderStyle = BorderStyle.FixedSingle
        FlowLayoutPanel2.Location = New Drawing.Point(398, 106)
        FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        FlowLayoutPanel2.Size = New Drawing.Size(392, 442)
        FlowLayoutPanel2.TabIndex = 157
        ' 
        ' lbSoukaku
        ' 
        lbSoukaku.AutoSize = True
        lbSoukaku.Font = New Drawing.Font(SFONT, 9F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        lbSoukaku.Location = New Drawing.Point(426, 46)
        lbSoukaku.Name = "lbSoukaku"
        lbSoukaku.Size = New Drawing.Size(44, 18)
        lbSoukaku.TabIndex = 159
        lbSoukaku.Text = "総画数"
        ' 
        ' lbYomi
        ' 
        lbYomi.AutoSize = True
        lbYomi.Font = New Drawing.Font(SFONT, 9F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        lbYomi.Location = New Drawing.Point(426, 76)
        lbYomi.Name = "lbYomi"
        lbYomi.Size = New Drawing.Size(32, 18)
        lbYomi.TabIndex = 159
        lbYomi.Text = "読み"
        ' 
        ' cmbBushu
        ' 
        cmbBushu.DropDownStyle = ComboBoxStyle.DropDownList
        cmbBushu.Font = New Drawing.Font(YFONT, 11.25F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        cmbBushu.FormattingEnabled = True
        cmbBushu.IntegralHeight = False
        cmbBushu.Location = New Drawing.Point(475, 7)
        cmbBushu.MaxDropDownItems = 20
        cmbBushu.Name = "cmbBushu"
        cmbBushu.Size = New Drawing.Size(158, 27)
        cmbBushu.TabIndex = 160
        ' 
        ' cmbSoukaku
        ' 
        cmbSoukaku.Font = New Drawing.Font(SFONT, 9.75F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        cmbSoukaku.FormattingEnabled = True
        cmbSoukaku.ImeMode = ImeMode.Off
        cmbSoukaku.IntegralHeight = False
        cmbSoukaku.Location = New Drawing.Point(475, 40)
        cmbSoukaku.MaxDropDownItems = 20
        cmbSoukaku.Name = "cmbSoukaku"
        cmbSoukaku.Size = New Drawing.Size(87, 28)
        cmbSoukaku.TabIndex = 161
        cmbSoukaku.TabStop = False
        ' 
        ' btKatakana
        ' 
        btKatakana.Location = New Drawing.Point(812, 37)
        btKatakana.Name = "btKatakana"
        btKatakana.Size = New Drawing.Size(54, 23)
        btKatakana.TabIndex = 162
        btKatakana.Text = "カタカナ"
        btKatakana.UseVisualStyleBackColor = True
        ' 
        ' btHiragana
        ' 
        btHiragana.Location = New Drawing.Point(872, 38)
        btHiragana.Name = "btHiragana"
        btHiragana.Size = New Drawing.Size(54, 23)
        btHiragana.TabIndex = 163
        btHiragana.Text = "ひらがな"
        btHiragana.UseVisualStyleBackColor = True
        ' 
        ' tbBushuYomiCount
        ' 
        tbBushuYomiCount.BackColor = Drawing.SystemColors.Control
        tbBushuYomiCount.BorderStyle = BorderStyle.None
        tbBushuYomiCount.Font = New Drawing.Font(SFONT, 8.25F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        tbBushuYomiCount.Location = New Drawing.Point(1143, 517)
        tbBushuYomiCount.Name = "tbBushuYomiCount"
        tbBushuYomiCount.Size = New Drawing.Size(61, 17)
        tbBushuYomiCount.TabIndex = 169
        tbBushuYomiCount.Text = "bbbbbb"
        tbBushuYomiCount.TextAlign = HorizontalAlignment.Center
        ' 
        ' tbCharInfo
        ' 
        tbCharInfo.Font = New Drawing.Font(SFONT, 9F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        tbCharInfo.Location = New Drawing.Point(813, 361)
        tbCharInfo.Multiline = True
        tbCharInfo.Name = "tbCharInfo"
        tbCharInfo.ReadOnly = True
        tbCharInfo.Size = New Drawing.Size(213, 63)
        tbCharInfo.TabIndex = 174
        ' 
        ' NumUpDown
        ' 
        NumUpDown.BackColor = Drawing.SystemColors.Control
        NumUpDown.Enabled = False
        NumUpDown.Font = New Drawing.Font(SFONT, 9.75F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        NumUpDown.Location = New Drawing.Point(715, 552)
        NumUpDown.Maximum = New Decimal(New Integer() {800, 0, 0, 0})
        NumUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        NumUpDown.Name = "NumUpDown"
        NumUpDown.Size = New Drawing.Size(72, 27)
        NumUpDown.TabIndex = 178
        NumUpDown.TextAlign = HorizontalAlignment.Center
        NumUpDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        ' 
        ' tbNUMMax
        ' 
        tbNUMMax.BackColor = Drawing.SystemColors.Control
        tbNUMMax.BorderStyle = BorderStyle.None
        tbNUMMax.Font = New Drawing.Font(SFONT, 9F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        tbNUMMax.Location = New Drawing.Point(1079, 516)
        tbNUMMax.Name = "tbNUMMax"
        tbNUMMax.Size = New Drawing.Size(58, 18)
        tbNUMMax.TabIndex = 179
        tbNUMMax.Text = "aaaa"
        tbNUMMax.TextAlign = HorizontalAlignment.Center
        ' 
        ' ListBox2
        ' 
        ListBox2.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        ListBox2.Font = New Drawing.Font(SFONT, 9F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        ListBox2.FormattingEnabled = True
        ListBox2.HorizontalScrollbar = True
        ListBox2.ItemHeight = 18
        ListBox2.Location = New Drawing.Point(813, 430)
        ListBox2.Name = "ListBox2"
        ListBox2.Size = New Drawing.Size(1, 40)
        ListBox2.TabIndex = 183
        ' 
        ' btBushuIndexTable2
        ' 
        btBushuIndexTable2.BackColor = Drawing.SystemColors.Control
        btBushuIndexTable2.Font = New Drawing.Font(SFONT, 9F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        btBushuIndexTable2.Location = New Drawing.Point(949, 3)
        btBushuIndexTable2.Name = "btBushuIndexTable2"
        btBushuIndexTable2.Size = New Drawing.Size(60, 29)
        btBushuIndexTable2.TabIndex = 184
        btBushuIndexTable2.Text = "部首"
        btBushuIndexTable2.UseVisualStyleBackColor = False
        ' 
        ' btBushuClear
        ' 
        btBushuClear.Font = New Drawing.Font(SFONT, 8.25F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        btBushuClear.Location = New Drawing.Point(633, 9)
        btBushuClear.Name = "btBushuClear"
        btBushuClear.Size = New Drawing.Size(20, 25)
        btBushuClear.TabIndex = 185
        btBushuClear.Text = "・"
        btBushuClear.UseVisualStyleBackColor = True
        ' 
        ' btSoukakuClear
        ' 
        btSoukakuClear.Font = New Drawing.Font(SFONT, 8.25F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        btSoukakuClear.Location = New Drawing.Point(562, 42)
        btSoukakuClear.Name = "btSoukakuClear"
        btSoukakuClear.Size = New Drawing.Size(20, 25)
        btSoukakuClear.TabIndex = 186
        btSoukakuClear.Text = "・"
        btSoukakuClear.UseVisualStyleBackColor = True
        ' 
        ' btYomiClear
        ' 
        btYomiClear.Font = New Drawing.Font(SFONT, 8.25F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        btYomiClear.Location = New Drawing.Point(633, 73)
        btYomiClear.Name = "btYomiClear"
        btYomiClear.Size = New Drawing.Size(20, 25)
        btYomiClear.TabIndex = 187
        btYomiClear.Text = "・"
        btYomiClear.UseVisualStyleBackColor = True
        ' 
        ' ContextMenuStrip2
        ' 
        ContextMenuStrip2.ImageScalingSize = New Drawing.Size(20, 20)
        ContextMenuStrip2.Items.AddRange(New ToolStripItem() {tsmCopy2, tsmCopyLANBENEX2, tsmMJNumberCopy2, tsmLANBENEXExpansion})
        ContextMenuStrip2.Name = "ContextMenuStrip2"
        ContextMenuStrip2.Size = New Drawing.Size(171, 92)
        ' 
        ' tsmCopy2
        ' 
        tsmCopy2.Name = "tsmCopy2"
        tsmCopy2.Size = New Drawing.Size(170, 22)
        tsmCopy2.Text = "コピー (UCS)"
        ' 
        ' tsmCopyLANBENEX2
        ' 
        tsmCopyLANBENEX2.Name = "tsmCopyLANBENEX2"
        tsmCopyLANBENEX2.Size = New Drawing.Size(170, 22)
        tsmCopyLANBENEX2.Text = "コピー (LANBENEX)"
        ' 
        ' tsmMJNumberCopy2
        ' 
        tsmMJNumberCopy2.Name = "tsmMJNumberCopy2"
        tsmMJNumberCopy2.Size = New Drawing.Size(170, 22)
        tsmMJNumberCopy2.Text = "コピー (文字図形名)"
        ' 
        ' tsmLANBENEXExpansion
        ' 
        tsmLANBENEXExpansion.Name = "tsmLANBENEXExpansion"
        tsmLANBENEXExpansion.Size = New Drawing.Size(170, 22)
        tsmLANBENEXExpansion.Text = "拡大"
        ' 
        ' tbString
        ' 
        tbString.Font = New Drawing.Font("IPAmj明朝", 12F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        tbString.ImeMode = ImeMode.Hiragana
        tbString.Location = New Drawing.Point(812, 208)
        tbString.Multiline = True
        tbString.Name = "tbString"
        tbString.ScrollBars = ScrollBars.Vertical
        tbString.Size = New Drawing.Size(339, 59)
        tbString.TabIndex = 143
        ' 
        ' btIVDSplit
        ' 
        btIVDSplit.Font = New Drawing.Font(SFONT, 9.75F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        btIVDSplit.Location = New Drawing.Point(949, 38)
        btIVDSplit.Name = "btIVDSplit"
        btIVDSplit.Size = New Drawing.Size(74, 34)
        btIVDSplit.TabIndex = 188
        btIVDSplit.Text = "IVDSplit"
        btIVDSplit.UseVisualStyleBackColor = True
        ' 
        ' btKanaSplit
        ' 
        btKanaSplit.Font = New Drawing.Font(SFONT, 9.75F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        btKanaSplit.Location = New Drawing.Point(1029, 37)
        btKanaSplit.Name = "btKanaSplit"
        btKanaSplit.Size = New Drawing.Size(74, 34)
        btKanaSplit.TabIndex = 190
        btKanaSplit.Text = "変体Split"
        btKanaSplit.UseVisualStyleBackColor = True
        ' 
        ' ContextMenuStrip3
        ' 
        ContextMenuStrip3.ImageScalingSize = New Drawing.Size(20, 20)
        ContextMenuStrip3.Items.AddRange(New ToolStripItem() {tsmCopyLANBENEX3, tsmIVDExpansion})
        ContextMenuStrip3.Name = "ContextMenuStrip3"
        ContextMenuStrip3.Size = New Drawing.Size(100, 48)
        ContextMenuStrip3.Text = "コピー(LANBENEX)"
        ' 
        ' tsmCopyLANBENEX3
        ' 
        tsmCopyLANBENEX3.Name = "tsmCopyLANBENEX3"
        tsmCopyLANBENEX3.Size = New Drawing.Size(99, 22)
        tsmCopyLANBENEX3.Text = "コピー"
        ' 
        ' tsmIVDExpansion
        ' 
        tsmIVDExpansion.Name = "tsmIVDExpansion"
        tsmIVDExpansion.Size = New Drawing.Size(99, 22)
        tsmIVDExpansion.Text = "拡大"
        ' 
        ' cbIVD
        ' 
        cbIVD.AutoSize = True
        cbIVD.Font = New Drawing.Font(SFONT, 9F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        cbIVD.Location = New Drawing.Point(949, 154)
        cbIVD.Name = "cbIVD"
        cbIVD.Size = New Drawing.Size(270, 22)
        cbIVD.TabIndex = 192
        cbIVD.Text = "IVD_SequencesでAdobe-Japan1も表示する"
        cbIVD.UseVisualStyleBackColor = True
        ' 
        ' btKanaIndexTable
        ' 
        btKanaIndexTable.Font = New Drawing.Font(SFONT, 9F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        btKanaIndexTable.Location = New Drawing.Point(949, 119)
        btKanaIndexTable.Name = "btKanaIndexTable"
        btKanaIndexTable.Size = New Drawing.Size(148, 29)
        btKanaIndexTable.TabIndex = 193
        btKanaIndexTable.Text = "変体仮名 五十音索引"
        btKanaIndexTable.UseVisualStyleBackColor = True
        ' 
        ' Label5
        ' 
        Label5.AutoSize = True
        Label5.Font = New Drawing.Font(SFONT, 9F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        Label5.Location = New Drawing.Point(1297, 182)
        Label5.Name = "Label5"
        Label5.Size = New Drawing.Size(32, 18)
        Label5.TabIndex = 194
        Label5.Text = "部首"
        ' 
        ' Button1
        ' 
        Button1.Font = New Drawing.Font(SFONT, 9F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        Button1.Location = New Drawing.Point(949, 84)
        Button1.Name = "Button1"
        Button1.Size = New Drawing.Size(86, 29)
        Button1.TabIndex = 195
        Button1.Text = "部首索引"
        Button1.UseVisualStyleBackColor = True
        ' 
        ' cbKana
        ' 
        cbKana.AutoSize = True
        cbKana.Location = New Drawing.Point(949, 184)
        cbKana.Name = "cbKana"
        cbKana.Size = New Drawing.Size(72, 16)
        cbKana.TabIndex = 196
        cbKana.Text = "変体仮名"
        cbKana.UseVisualStyleBackColor = True
        ' 
        ' rbIVD
        ' 
        rbIVD.AutoSize = True
        rbIVD.Font = New Drawing.Font(SFONT, 9F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        rbIVD.Location = New Drawing.Point(821, 592)
        rbIVD.Name = "rbIVD"
        rbIVD.Size = New Drawing.Size(330, 22)
        rbIVD.TabIndex = 197
        rbIVD.TabStop = True
        rbIVD.Text = "IVD検索 (IVD_Sequences) Adobe-Japan1・Moji_Joho"
        rbIVD.UseVisualStyleBackColor = True
        ' 
        ' rbKana
        ' 
        rbKana.AutoSize = True
        rbKana.Font = New Drawing.Font(SFONT, 9F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        rbKana.Location = New Drawing.Point(821, 613)
        rbKana.Name = "rbKana"
        rbKana.Size = New Drawing.Size(136, 22)
        rbKana.TabIndex = 198
        rbKana.TabStop = True
        rbKana.Text = "仮名検索 (変体仮名)"
        rbKana.UseVisualStyleBackColor = True
        ' 
        ' rbLANBENEX
        ' 
        rbLANBENEX.AutoSize = True
        rbLANBENEX.Font = New Drawing.Font(SFONT, 9F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        rbLANBENEX.Location = New Drawing.Point(821, 571)
        rbLANBENEX.Name = "rbLANBENEX"
        rbLANBENEX.Size = New Drawing.Size(148, 22)
        rbLANBENEX.TabIndex = 199
        rbLANBENEX.TabStop = True
        rbLANBENEX.Text = "IVS検索 (MJ文字情報)"
        rbLANBENEX.UseVisualStyleBackColor = True
        ' 
        ' llbVersion
        ' 
        llbVersion.AutoSize = True
        llbVersion.Font = New Drawing.Font(SFONT, 8.25F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        llbVersion.Location = New Drawing.Point(700, 628)
        llbVersion.Name = "llbVersion"
        llbVersion.Size = New Drawing.Size(85, 17)
        llbVersion.TabIndex = 200
        llbVersion.TabStop = True
        llbVersion.Text = "バージョン情報"
        ' 
        ' btFormat
        ' 
        btFormat.Location = New Drawing.Point(812, 6)
        btFormat.Name = "btFormat"
        btFormat.Size = New Drawing.Size(54, 23)
        btFormat.TabIndex = 201
        btFormat.Text = "Format"
        btFormat.UseVisualStyleBackColor = True
        ' 
        ' lbNUMMax
        ' 
        lbNUMMax.AutoSize = True
        lbNUMMax.Font = New Drawing.Font(SFONT, 8.25F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        lbNUMMax.Location = New Drawing.Point(661, 557)
        lbNUMMax.Name = "lbNUMMax"
        lbNUMMax.Size = New Drawing.Size(0, 17)
        lbNUMMax.TabIndex = 202
        ' 
        ' lbBushuYomiCount
        ' 
        lbBushuYomiCount.Font = New Drawing.Font(SFONT, 8.25F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        lbBushuYomiCount.Location = New Drawing.Point(714, 581)
        lbBushuYomiCount.Name = "lbBushuYomiCount"
        lbBushuYomiCount.Size = New Drawing.Size(70, 20)
        lbBushuYomiCount.TabIndex = 203
        lbBushuYomiCount.TextAlign = Drawing.ContentAlignment.TopCenter
        ' 
        ' lbCharInfo
        ' 
        lbCharInfo.BorderStyle = BorderStyle.FixedSingle
        lbCharInfo.Font = New Drawing.Font(SFONT, 9F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        lbCharInfo.Location = New Drawing.Point(3, 551)
        lbCharInfo.Name = "lbCharInfo"
        lbCharInfo.Size = New Drawing.Size(392, 96)
        lbCharInfo.TabIndex = 203
        ' 
        ' lbSearchCount
        ' 
        lbSearchCount.AutoSize = True
        lbSearchCount.Font = New Drawing.Font(SFONT, 8.25F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        lbSearchCount.Location = New Drawing.Point(340, 555)
        lbSearchCount.Name = "lbSearchCount"
        lbSearchCount.Size = New Drawing.Size(0, 17)
        lbSearchCount.TabIndex = 204
        ' 
        ' ListBox3
        ' 
        ListBox3.Font = New Drawing.Font("IPAmj明朝", 21.75F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        ListBox3.FormattingEnabled = True
        ListBox3.ItemHeight = 35
        ListBox3.Location = New Drawing.Point(812, 506)
        ListBox3.Name = "ListBox3"
        ListBox3.Size = New Drawing.Size(136, 4)
        ListBox3.TabIndex = 206
        ' 
        ' ContextMenuStrip4
        ' 
        ContextMenuStrip4.ImageScalingSize = New Drawing.Size(20, 20)
        ContextMenuStrip4.Items.AddRange(New ToolStripItem() {tsmPNGLink4})
        ContextMenuStrip4.Name = "ContextMenuStrip4"
        ContextMenuStrip4.Size = New Drawing.Size(123, 26)
        ' 
        ' tsmPNGLink4
        ' 
        tsmPNGLink4.Name = "tsmPNGLink4"
        tsmPNGLink4.Size = New Drawing.Size(122, 22)
        tsmPNGLink4.Text = "PNG画像"
        ' 
        ' ContextMenuStrip5
        ' 
        ContextMenuStrip5.ImageScalingSize = New Drawing.Size(20, 20)
        ContextMenuStrip5.Items.AddRange(New ToolStripItem() {tsmPNGLink5, tsmCopyHentaiKana, tsmMJNumberCopy3, tsmKokukenLink, tsmHentaiExpansion})
        ContextMenuStrip5.Name = "ContextMenuStrip5"
        ContextMenuStrip5.Size = New Drawing.Size(183, 114)
        ' 
        ' tsmPNGLink5
        ' 
        tsmPNGLink5.Name = "tsmPNGLink5"
        tsmPNGLink5.Size = New Drawing.Size(182, 22)
        tsmPNGLink5.Text = "PNG画僧"
        ' 
        ' tsmCopyHentaiKana
        ' 
        tsmCopyHentaiKana.Name = "tsmCopyHentaiKana"
        tsmCopyHentaiKana.Size = New Drawing.Size(182, 22)
        tsmCopyHentaiKana.Text = "コピー"
        ' 
        ' tsmMJNumberCopy3
        ' 
        tsmMJNumberCopy3.Name = "tsmMJNumberCopy3"
        tsmMJNumberCopy3.Size = New Drawing.Size(182, 22)
        tsmMJNumberCopy3.Text = "コピー(MJ文字図形名)"
        ' 
        ' tsmKokukenLink
        ' 
        tsmKokukenLink.Name = "tsmKokukenLink"
        tsmKokukenLink.Size = New Drawing.Size(182, 22)
        tsmKokukenLink.Text = "リンク (国語研)"
        ' 
        ' tsmHentaiExpansion
        ' 
        tsmHentaiExpansion.Name = "tsmHentaiExpansion"
        tsmHentaiExpansion.Size = New Drawing.Size(182, 22)
        tsmHentaiExpansion.Text = "拡大"
        ' 
        ' btBushuIndexTable
        ' 
        btBushuIndexTable.Font = New Drawing.Font(SFONT, 9.75F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        btBushuIndexTable.Location = New Drawing.Point(413, 7)
        btBushuIndexTable.Name = "btBushuIndexTable"
        btBushuIndexTable.Size = New Drawing.Size(60, 29)
        btBushuIndexTable.TabIndex = 207
        btBushuIndexTable.Text = "部首"
        btBushuIndexTable.UseVisualStyleBackColor = True
        ' 
        ' BT_GJListView
        ' 
        BT_GJListView.Font = New Drawing.Font(SFONT, 9.75F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        BT_GJListView.Location = New Drawing.Point(534, 580)
        BT_GJListView.Name = "BT_GJListView"
        BT_GJListView.Size = New Drawing.Size(74, 36)
        BT_GJListView.TabIndex = 208
        BT_GJListView.Text = "GJ 一覧"
        BT_GJListView.UseVisualStyleBackColor = True
        ' 
        ' Form1
        ' 
        AutoScaleDimensions = New Drawing.SizeF(6F, 12F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Drawing.Size(793, 651)
        Controls.Add(BT_GJListView)
        Controls.Add(btBushuIndexTable)
        Controls.Add(btBushuSoukaku)
        Controls.Add(tbYomi)
        Controls.Add(cmbSoukaku)
        Controls.Add(lbSoukaku)
        Controls.Add(btSoukakuClear)
        Controls.Add(lbYomi)
        Controls.Add(btBushuClear)
        Controls.Add(cmbBushu)
        Controls.Add(ListBox3)
        Controls.Add(btYomiClear)
        Controls.Add(tbCharInfo)
        Controls.Add(Label5)
        Controls.Add(lbSearchCount)
        Controls.Add(btBushuIndexTable2)
        Controls.Add(lbBushuYomiCount)
        Controls.Add(lbNUMMax)
        Controls.Add(btFormat)
        Controls.Add(llbVersion)
        Controls.Add(rbLANBENEX)
        Controls.Add(rbKana)
        Controls.Add(rbIVD)
        Controls.Add(cbKana)
        Controls.Add(tbSearchCount)
        Controls.Add(tbBushuYomiCount)
        Controls.Add(Button1)
        Controls.Add(btKanaIndexTable)
        Controls.Add(NumUpDown)
        Controls.Add(cbIVD)
        Controls.Add(btKanaSplit)
        Controls.Add(btIVDSplit)
        Controls.Add(ListBox2)
        Controls.Add(tbNUMMax)
        Controls.Add(FlowLayoutPanel1)
        Controls.Add(btHiragana)
        Controls.Add(btKatakana)
        Controls.Add(FlowLayoutPanel2)
        Controls.Add(tbKaten)
        Controls.Add(tbRoma)
        Controls.Add(btRoma)
        Controls.Add(tbString)
        Controls.Add(ListBox1)
        Controls.Add(TabControl1)
        Controls.Add(lbCharInfo)
        FormBorderStyle = FormBorderStyle.FixedSingle
        Icon = CType(resources.GetObject("$this.Icon"), Drawing.Icon)
        MaximizeBox = False
        Name = "Form1"
        StartPosition = FormStartPosition.CenterScreen
        Text = "IVS検索 4.50 (DWPI明朝フォント) 暫定版"
        TabControl1.ResumeLayout(False)
        TabPage1.ResumeLayout(False)
        TabPage1.PerformLayout()
        TabPage2.ResumeLayout(False)
        TabPage2.PerformLayout()
        TabPage3.ResumeLayout(False)
        TabPage3.PerformLayout()
        TabPage4.ResumeLayout(False)
        TabPage4.PerformLayout()
        TabPage5.ResumeLayout(False)
        TabPage5.PerformLayout()
        ContextMenuStrip1.ResumeLayout(False)
        CType(NumUpDown, ComponentModel.ISupportInitialize).EndInit()
        ContextMenuStrip2.ResumeLayout(False)
        ContextMenuStrip3.ResumeLayout(False)
        ContextMenuStrip4.ResumeLayout(False)
        ContextMenuStrip5.ResumeLayout(False)
        ResumeLayout(False)
        PerformLayout()

    End Sub

End Class
