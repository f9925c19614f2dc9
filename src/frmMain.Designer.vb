<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.chkAlert = New System.Windows.Forms.CheckBox()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.txtKey3 = New System.Windows.Forms.TextBox()
        Me.txtKey2 = New System.Windows.Forms.TextBox()
        Me.cmdUpdate = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtKey = New System.Windows.Forms.TextBox()
        Me.cmdTomorrow = New System.Windows.Forms.Button()
        Me.cmdYesterday = New System.Windows.Forms.Button()
        Me.dtPicker = New System.Windows.Forms.DateTimePicker()
        Me.lvFilter = New System.Windows.Forms.ListView()
        Me.lvList = New System.Windows.Forms.ListView()
        Me.tabViewer = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.wb = New System.Windows.Forms.WebBrowser()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.wbY = New System.Windows.Forms.WebBrowser()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdYDetail = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdYChart = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdYSinyou = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdYCopInfo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdYkabuyu = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdYExpectation = New System.Windows.Forms.ToolStripButton()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.wbKabutan = New System.Windows.Forms.WebBrowser()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.WBbuffett = New System.Windows.Forms.WebBrowser()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.wbKarauri = New System.Windows.Forms.WebBrowser()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.txtPDF = New System.Windows.Forms.TextBox()
        Me.tStrip = New System.Windows.Forms.ToolStrip()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lblMsg = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tmrAlert = New System.Windows.Forms.Timer(Me.components)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.tabViewer.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.AutoScrollMargin = New System.Drawing.Size(5, 5)
        Me.SplitContainer1.Panel2.Controls.Add(Me.tabViewer)
        Me.SplitContainer1.Size = New System.Drawing.Size(1264, 839)
        Me.SplitContainer1.SplitterDistance = 633
        Me.SplitContainer1.TabIndex = 0
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.chkAlert)
        Me.SplitContainer2.Panel1.Controls.Add(Me.txtKey3)
        Me.SplitContainer2.Panel1.Controls.Add(Me.txtKey2)
        Me.SplitContainer2.Panel1.Controls.Add(Me.cmdUpdate)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.txtKey)
        Me.SplitContainer2.Panel1.Controls.Add(Me.cmdTomorrow)
        Me.SplitContainer2.Panel1.Controls.Add(Me.cmdYesterday)
        Me.SplitContainer2.Panel1.Controls.Add(Me.dtPicker)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.lvFilter)
        Me.SplitContainer2.Panel2.Controls.Add(Me.lvList)
        Me.SplitContainer2.Size = New System.Drawing.Size(633, 839)
        Me.SplitContainer2.SplitterDistance = 93
        Me.SplitContainer2.TabIndex = 0
        '
        'chkAlert
        '
        Me.chkAlert.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkAlert.ImageIndex = 9
        Me.chkAlert.ImageList = Me.ImageList
        Me.chkAlert.Location = New System.Drawing.Point(370, 19)
        Me.chkAlert.Name = "chkAlert"
        Me.chkAlert.Size = New System.Drawing.Size(75, 27)
        Me.chkAlert.TabIndex = 3
        Me.chkAlert.Text = "　 OFF"
        Me.chkAlert.UseVisualStyleBackColor = True
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "adobeacro.png")
        Me.ImageList.Images.SetKeyName(1, "xpicon (37).ico")
        Me.ImageList.Images.SetKeyName(2, "Y.png")
        Me.ImageList.Images.SetKeyName(3, "icon_hourglass.png")
        Me.ImageList.Images.SetKeyName(4, "チェックマークの無料アイコン.png")
        Me.ImageList.Images.SetKeyName(5, "星アイコン6.png")
        Me.ImageList.Images.SetKeyName(6, "favicon.ico")
        Me.ImageList.Images.SetKeyName(7, "favicon (1).ico")
        Me.ImageList.Images.SetKeyName(8, "icon_clock.png")
        Me.ImageList.Images.SetKeyName(9, "icon_clock_alt.png")
        Me.ImageList.Images.SetKeyName(10, "buffett-ad484457d1a61cd9f12540ea763ee0ea90581757ae67b4cbc23ff7980d671a66.png")
        '
        'txtKey3
        '
        Me.txtKey3.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKey3.Location = New System.Drawing.Point(319, 59)
        Me.txtKey3.Name = "txtKey3"
        Me.txtKey3.Size = New System.Drawing.Size(103, 27)
        Me.txtKey3.TabIndex = 2
        '
        'txtKey2
        '
        Me.txtKey2.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKey2.Location = New System.Drawing.Point(210, 59)
        Me.txtKey2.Name = "txtKey2"
        Me.txtKey2.Size = New System.Drawing.Size(103, 27)
        Me.txtKey2.TabIndex = 1
        '
        'cmdUpdate
        '
        Me.cmdUpdate.BackColor = System.Drawing.Color.FromArgb(CType(CType(107, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(188, Byte), Integer))
        Me.cmdUpdate.Image = Global.DiscloViewer.My.Resources.Resources.更新マークのアイコン素材_1__3_
        Me.cmdUpdate.Location = New System.Drawing.Point(451, 10)
        Me.cmdUpdate.Name = "cmdUpdate"
        Me.cmdUpdate.Size = New System.Drawing.Size(76, 76)
        Me.cmdUpdate.TabIndex = 9
        Me.cmdUpdate.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 63)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 20)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "キーワード"
        '
        'txtKey
        '
        Me.txtKey.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKey.Location = New System.Drawing.Point(101, 59)
        Me.txtKey.Name = "txtKey"
        Me.txtKey.Size = New System.Drawing.Size(103, 27)
        Me.txtKey.TabIndex = 0
        '
        'cmdTomorrow
        '
        Me.cmdTomorrow.Image = Global.DiscloViewer.My.Resources.Resources.arrow_carrot_right
        Me.cmdTomorrow.Location = New System.Drawing.Point(309, 10)
        Me.cmdTomorrow.Name = "cmdTomorrow"
        Me.cmdTomorrow.Size = New System.Drawing.Size(44, 43)
        Me.cmdTomorrow.TabIndex = 6
        Me.cmdTomorrow.UseVisualStyleBackColor = True
        '
        'cmdYesterday
        '
        Me.cmdYesterday.Image = Global.DiscloViewer.My.Resources.Resources.arrow_carrot_left
        Me.cmdYesterday.Location = New System.Drawing.Point(12, 10)
        Me.cmdYesterday.Name = "cmdYesterday"
        Me.cmdYesterday.Size = New System.Drawing.Size(44, 43)
        Me.cmdYesterday.TabIndex = 5
        Me.cmdYesterday.UseVisualStyleBackColor = True
        '
        'dtPicker
        '
        Me.dtPicker.Font = New System.Drawing.Font("メイリオ", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dtPicker.Location = New System.Drawing.Point(62, 10)
        Me.dtPicker.Name = "dtPicker"
        Me.dtPicker.Size = New System.Drawing.Size(241, 43)
        Me.dtPicker.TabIndex = 4
        '
        'lvFilter
        '
        Me.lvFilter.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.lvFilter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvFilter.FullRowSelect = True
        Me.lvFilter.GridLines = True
        Me.lvFilter.HideSelection = False
        Me.lvFilter.Location = New System.Drawing.Point(0, 0)
        Me.lvFilter.MultiSelect = False
        Me.lvFilter.Name = "lvFilter"
        Me.lvFilter.Size = New System.Drawing.Size(633, 742)
        Me.lvFilter.SmallImageList = Me.ImageList
        Me.lvFilter.TabIndex = 1
        Me.lvFilter.UseCompatibleStateImageBehavior = False
        Me.lvFilter.View = System.Windows.Forms.View.Details
        '
        'lvList
        '
        Me.lvList.FullRowSelect = True
        Me.lvList.GridLines = True
        Me.lvList.HideSelection = False
        Me.lvList.Location = New System.Drawing.Point(110, 3)
        Me.lvList.MultiSelect = False
        Me.lvList.Name = "lvList"
        Me.lvList.Size = New System.Drawing.Size(469, 480)
        Me.lvList.TabIndex = 0
        Me.lvList.UseCompatibleStateImageBehavior = False
        Me.lvList.View = System.Windows.Forms.View.Details
        Me.lvList.Visible = False
        '
        'tabViewer
        '
        Me.tabViewer.Controls.Add(Me.TabPage1)
        Me.tabViewer.Controls.Add(Me.TabPage3)
        Me.tabViewer.Controls.Add(Me.TabPage5)
        Me.tabViewer.Controls.Add(Me.TabPage6)
        Me.tabViewer.Controls.Add(Me.TabPage4)
        Me.tabViewer.Controls.Add(Me.TabPage2)
        Me.tabViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabViewer.ImageList = Me.ImageList
        Me.tabViewer.ItemSize = New System.Drawing.Size(78, 35)
        Me.tabViewer.Location = New System.Drawing.Point(0, 0)
        Me.tabViewer.Name = "tabViewer"
        Me.tabViewer.SelectedIndex = 0
        Me.tabViewer.Size = New System.Drawing.Size(627, 839)
        Me.tabViewer.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.wb)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 39)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(619, 796)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "PDF"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'wb
        '
        Me.wb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wb.Location = New System.Drawing.Point(3, 3)
        Me.wb.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wb.Name = "wb"
        Me.wb.ScriptErrorsSuppressed = True
        Me.wb.Size = New System.Drawing.Size(613, 790)
        Me.wb.TabIndex = 5
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.wbY)
        Me.TabPage3.Controls.Add(Me.ToolStrip1)
        Me.TabPage3.ImageIndex = 2
        Me.TabPage3.Location = New System.Drawing.Point(4, 39)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(619, 683)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Y! Finance"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'wbY
        '
        Me.wbY.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wbY.Location = New System.Drawing.Point(0, 25)
        Me.wbY.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbY.Name = "wbY"
        Me.wbY.ScriptErrorsSuppressed = True
        Me.wbY.Size = New System.Drawing.Size(619, 658)
        Me.wbY.TabIndex = 1
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdYDetail, Me.ToolStripSeparator1, Me.cmdYChart, Me.ToolStripSeparator2, Me.cmdYSinyou, Me.ToolStripSeparator3, Me.cmdYCopInfo, Me.ToolStripSeparator4, Me.cmdYkabuyu, Me.ToolStripSeparator5, Me.cmdYExpectation})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(619, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'cmdYDetail
        '
        Me.cmdYDetail.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.cmdYDetail.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdYDetail.Name = "cmdYDetail"
        Me.cmdYDetail.Size = New System.Drawing.Size(59, 22)
        Me.cmdYDetail.Text = "詳細情報"
        Me.cmdYDetail.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'cmdYChart
        '
        Me.cmdYChart.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.cmdYChart.Image = CType(resources.GetObject("cmdYChart.Image"), System.Drawing.Image)
        Me.cmdYChart.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdYChart.Name = "cmdYChart"
        Me.cmdYChart.Size = New System.Drawing.Size(44, 22)
        Me.cmdYChart.Text = "チャート"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'cmdYSinyou
        '
        Me.cmdYSinyou.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.cmdYSinyou.Image = CType(resources.GetObject("cmdYSinyou.Image"), System.Drawing.Image)
        Me.cmdYSinyou.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdYSinyou.Name = "cmdYSinyou"
        Me.cmdYSinyou.Size = New System.Drawing.Size(47, 22)
        Me.cmdYSinyou.Text = "信用残"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'cmdYCopInfo
        '
        Me.cmdYCopInfo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.cmdYCopInfo.Image = CType(resources.GetObject("cmdYCopInfo.Image"), System.Drawing.Image)
        Me.cmdYCopInfo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdYCopInfo.Name = "cmdYCopInfo"
        Me.cmdYCopInfo.Size = New System.Drawing.Size(59, 22)
        Me.cmdYCopInfo.Text = "企業情報"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'cmdYkabuyu
        '
        Me.cmdYkabuyu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.cmdYkabuyu.Image = CType(resources.GetObject("cmdYkabuyu.Image"), System.Drawing.Image)
        Me.cmdYkabuyu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdYkabuyu.Name = "cmdYkabuyu"
        Me.cmdYkabuyu.Size = New System.Drawing.Size(59, 22)
        Me.cmdYkabuyu.Text = "株主優待"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'cmdYExpectation
        '
        Me.cmdYExpectation.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.cmdYExpectation.Image = CType(resources.GetObject("cmdYExpectation.Image"), System.Drawing.Image)
        Me.cmdYExpectation.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdYExpectation.Name = "cmdYExpectation"
        Me.cmdYExpectation.Size = New System.Drawing.Size(59, 22)
        Me.cmdYExpectation.Text = "業績予想"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.wbKabutan)
        Me.TabPage5.ImageIndex = 7
        Me.TabPage5.Location = New System.Drawing.Point(4, 39)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(619, 683)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "株探"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'wbKabutan
        '
        Me.wbKabutan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wbKabutan.Location = New System.Drawing.Point(3, 3)
        Me.wbKabutan.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbKabutan.Name = "wbKabutan"
        Me.wbKabutan.ScriptErrorsSuppressed = True
        Me.wbKabutan.Size = New System.Drawing.Size(613, 677)
        Me.wbKabutan.TabIndex = 0
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.WBbuffett)
        Me.TabPage6.ImageIndex = 10
        Me.TabPage6.Location = New System.Drawing.Point(4, 39)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(619, 683)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "バフェットコード"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'WBbuffett
        '
        Me.WBbuffett.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WBbuffett.Location = New System.Drawing.Point(0, 0)
        Me.WBbuffett.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WBbuffett.Name = "WBbuffett"
        Me.WBbuffett.ScriptErrorsSuppressed = True
        Me.WBbuffett.Size = New System.Drawing.Size(619, 683)
        Me.WBbuffett.TabIndex = 0
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.wbKarauri)
        Me.TabPage4.ImageIndex = 6
        Me.TabPage4.Location = New System.Drawing.Point(4, 39)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(619, 683)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "karauri"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'wbKarauri
        '
        Me.wbKarauri.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wbKarauri.Location = New System.Drawing.Point(3, 3)
        Me.wbKarauri.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbKarauri.Name = "wbKarauri"
        Me.wbKarauri.ScriptErrorsSuppressed = True
        Me.wbKarauri.Size = New System.Drawing.Size(613, 677)
        Me.wbKarauri.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.txtPDF)
        Me.TabPage2.ImageIndex = 1
        Me.TabPage2.Location = New System.Drawing.Point(4, 39)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(619, 683)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "TEXT"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'txtPDF
        '
        Me.txtPDF.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPDF.Location = New System.Drawing.Point(3, 3)
        Me.txtPDF.Multiline = True
        Me.txtPDF.Name = "txtPDF"
        Me.txtPDF.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPDF.Size = New System.Drawing.Size(613, 677)
        Me.txtPDF.TabIndex = 0
        '
        'tStrip
        '
        Me.tStrip.Location = New System.Drawing.Point(0, 0)
        Me.tStrip.Name = "tStrip"
        Me.tStrip.Size = New System.Drawing.Size(1171, 25)
        Me.tStrip.TabIndex = 1
        Me.tStrip.Visible = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblMsg})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 839)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1264, 22)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lblMsg
        '
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(25, 17)
        Me.lblMsg.Text = "      "
        '
        'tmrAlert
        '
        Me.tmrAlert.Interval = 60000
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1264, 861)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.tStrip)
        Me.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmMain"
        Me.Text = "DiscloViewer Free"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.tabViewer.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents tStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents cmdTomorrow As System.Windows.Forms.Button
    Friend WithEvents cmdYesterday As System.Windows.Forms.Button
    Friend WithEvents dtPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents lvList As System.Windows.Forms.ListView
    Friend WithEvents wb As System.Windows.Forms.WebBrowser
    Friend WithEvents txtKey As System.Windows.Forms.TextBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lblMsg As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tabViewer As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents txtPDF As System.Windows.Forms.TextBox
    Friend WithEvents lvFilter As System.Windows.Forms.ListView
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents wbY As System.Windows.Forms.WebBrowser
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdYDetail As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdYChart As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdYSinyou As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdYCopInfo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdYkabuyu As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdYExpectation As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdUpdate As System.Windows.Forms.Button
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents txtKey3 As System.Windows.Forms.TextBox
    Friend WithEvents txtKey2 As System.Windows.Forms.TextBox
    Friend WithEvents chkAlert As System.Windows.Forms.CheckBox
    Friend WithEvents tmrAlert As System.Windows.Forms.Timer
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents wbKarauri As System.Windows.Forms.WebBrowser
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents wbKabutan As System.Windows.Forms.WebBrowser
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents WBbuffett As System.Windows.Forms.WebBrowser

End Class
