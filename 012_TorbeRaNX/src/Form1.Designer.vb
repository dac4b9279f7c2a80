Namespace TorbeRa.NX
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.tsIconImage = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.sbPhoto = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator52 = New System.Windows.Forms.ToolStripSeparator()
        Me.sbFileLink = New System.Windows.Forms.ToolStripButton()
        Me.sbWeather = New System.Windows.Forms.ToolStripButton()
        Me.sbHealthInput = New System.Windows.Forms.ToolStripButton()
        Me.sbcWeatherInput = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator49 = New System.Windows.Forms.ToolStripSeparator()
        Me.sbFavorite = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator57 = New System.Windows.Forms.ToolStripSeparator()
        Me.sbPhotoList = New System.Windows.Forms.ToolStripButton()
        Me.sbPhotoFrame = New System.Windows.Forms.ToolStripButton()
        Me.sbVideoInput = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator83 = New System.Windows.Forms.ToolStripSeparator()
        Me.sbPOP3 = New System.Windows.Forms.ToolStripButton()
        Me.sbPocket = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator88 = New System.Windows.Forms.ToolStripSeparator()
        Me.sbDiaryCopy = New System.Windows.Forms.ToolStripButton()
        Me.ContextMenuStrip8 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.csToolBarCustomize = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator28 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator31 = New System.Windows.Forms.ToolStripSeparator()
        Me.csTabMark = New System.Windows.Forms.ToolStripMenuItem()
        Me.csTabMarkW = New System.Windows.Forms.ToolStripMenuItem()
        Me.csTabMarkY = New System.Windows.Forms.ToolStripMenuItem()
        Me.csTabMarkG = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator32 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator30 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip9 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.csTabHenko1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csTabHenko2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csTabHenko3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csTabTop = New System.Windows.Forms.ToolStripMenuItem()
        Me.csTabBottom = New System.Windows.Forms.ToolStripMenuItem()
        Me.csTabLeft = New System.Windows.Forms.ToolStripMenuItem()
        Me.csTabRight = New System.Windows.Forms.ToolStripMenuItem()
        Me.csTabPageSu = New System.Windows.Forms.ToolStripMenuItem()
        Me.csTabPage0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csTabPage1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csTabPage2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csTabPage3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csTabPage4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csTabPage5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csTabPage6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csTabPage7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csTabOrder = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator34 = New System.Windows.Forms.ToolStripSeparator()
        Me.csCancel9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip4 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.csLinkAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.CsLinkDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator29 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsExit = New System.Windows.Forms.ToolStripButton()
        Me.tsSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator71 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsNoteView = New System.Windows.Forms.ToolStripButton()
        Me.tsMultiView = New System.Windows.Forms.ToolStripButton()
        Me.tsTableView = New System.Windows.Forms.ToolStripButton()
        Me.tsBatchView = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator77 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsSearch = New System.Windows.Forms.ToolStripButton()
        Me.tsVideoSearch = New System.Windows.Forms.ToolStripButton()
        Me.tsFileLinkSearch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator78 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsPhoto = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsPhotoList = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsPhotoLarge = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsPhotoView1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator54 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsPhotoView2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsHealth = New System.Windows.Forms.ToolStripButton()
        Me.tsWeatherList = New System.Windows.Forms.ToolStripButton()
        Me.tscWeather = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tscWeatherList = New System.Windows.Forms.ToolStripMenuItem()
        Me.tscWeatherGraph = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator79 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsPrint = New System.Windows.Forms.ToolStripButton()
        Me.tsExport = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator72 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsBackup = New System.Windows.Forms.ToolStripButton()
        Me.tsMemorial = New System.Windows.Forms.ToolStripButton()
        Me.tsMySchedule = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator73 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsMoney = New System.Windows.Forms.ToolStripButton()
        Me.tsMemo = New System.Windows.Forms.ToolStripButton()
        Me.tsMyPhrase = New System.Windows.Forms.ToolStripButton()
        Me.tsMyPlan = New System.Windows.Forms.ToolStripButton()
        Me.tsMyGarden = New System.Windows.Forms.ToolStripButton()
        Me.tsIDKeeperNX = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator74 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsBiorhythm = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator75 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsBGMControl = New System.Windows.Forms.ToolStripButton()
        Me.tsBGMSelect = New System.Windows.Forms.ToolStripComboBox()
        Me.tsBGMVolume = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator66 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsTool = New System.Windows.Forms.ToolStripButton()
        Me.tsDesign = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator76 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsHelp = New System.Windows.Forms.ToolStripButton()
        Me.tsNewPcHelp = New System.Windows.Forms.ToolStripButton()
        Me.tsKeyHelp = New System.Windows.Forms.ToolStripButton()
        Me.mnVersion = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tsQuickJump = New System.Windows.Forms.ToolStripButton()
        Me.tsBackYY5 = New System.Windows.Forms.ToolStripButton()
        Me.tsBackYY = New System.Windows.Forms.ToolStripButton()
        Me.tsBackMM6 = New System.Windows.Forms.ToolStripButton()
        Me.tsBackMM = New System.Windows.Forms.ToolStripButton()
        Me.tsBackDD = New System.Windows.Forms.ToolStripButton()
        Me.tsToday = New System.Windows.Forms.ToolStripButton()
        Me.tsNextDD = New System.Windows.Forms.ToolStripButton()
        Me.tsNextMM = New System.Windows.Forms.ToolStripButton()
        Me.tsNextMM6 = New System.Windows.Forms.ToolStripButton()
        Me.tsNextYY = New System.Windows.Forms.ToolStripButton()
        Me.tsNextYY5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator63 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsUndo = New System.Windows.Forms.ToolStripButton()
        Me.tsRedo = New System.Windows.Forms.ToolStripButton()
        Me.tsFontName = New System.Windows.Forms.ToolStripComboBox()
        Me.tsFontSize = New System.Windows.Forms.ToolStripComboBox()
        Me.tsFontN = New System.Windows.Forms.ToolStripButton()
        Me.tsFontB = New System.Windows.Forms.ToolStripButton()
        Me.tsFontI = New System.Windows.Forms.ToolStripButton()
        Me.tsFontU = New System.Windows.Forms.ToolStripButton()
        Me.tsFontX = New System.Windows.Forms.ToolStripButton()
        Me.tsFontFColor = New System.Windows.Forms.ToolStripSplitButton()
        Me.ToolStripSeparator81 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsOneTouchFontAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsOneTouchFont1 = New System.Windows.Forms.ToolStripButton()
        Me.tsOneTouchFont2 = New System.Windows.Forms.ToolStripButton()
        Me.tsOneTouchFont3 = New System.Windows.Forms.ToolStripButton()
        Me.tsOneTouchFontUndo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator69 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsStrTemplate = New System.Windows.Forms.ToolStripButton()
        Me.tsPhotoPaste = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsPhotoPaste1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsPhotoPaste2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator87 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsWordStoreAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsWordInsert = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripSeparator53 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsFaceMarkAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsFaceMark = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripSeparator67 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsIconImageAdd = New System.Windows.Forms.ToolStripButton()
        Me.csPfCancel = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.csCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.csCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.csPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.csAll_Select = New System.Windows.Forms.ToolStripMenuItem()
        Me.csDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.csFontSetting = New System.Windows.Forms.ToolStripMenuItem()
        Me.csFont = New System.Windows.Forms.ToolStripMenuItem()
        Me.csFontColor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator70 = New System.Windows.Forms.ToolStripSeparator()
        Me.csOneTouchFont1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csOneTouchFont2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csOneTouchFont3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator86 = New System.Windows.Forms.ToolStripSeparator()
        Me.csOneTouchFontUndo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator38 = New System.Windows.Forms.ToolStripSeparator()
        Me.csParaBeforeSet = New System.Windows.Forms.ToolStripMenuItem()
        Me.csParaBeforeSet1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csParaBeforeSepa1 = New System.Windows.Forms.ToolStripSeparator()
        Me.csParaBeforeSet2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csParaBeforeSet3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csParaBeforeSet4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csParaAfterSet = New System.Windows.Forms.ToolStripMenuItem()
        Me.csParaAfterSet1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csParaAfterSepa1 = New System.Windows.Forms.ToolStripSeparator()
        Me.csParaAfterSet2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csParaAfterSet3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csParaAfterSet4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csLineSpaceSet = New System.Windows.Forms.ToolStripMenuItem()
        Me.csLineSpaceSet1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csLineSpaceSepa1 = New System.Windows.Forms.ToolStripSeparator()
        Me.csLineSpaceSet2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csLineSpaceSet3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csLineSpaceSet4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.csBullet1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csBullet11000 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csBullet12000 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csBullet12100 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csBullet12200 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csBullet13000 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csBullet13100 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csBullet13200 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csBullet1Reset = New System.Windows.Forms.ToolStripMenuItem()
        Me.csBullet = New System.Windows.Forms.ToolStripMenuItem()
        Me.csBullet1000 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csBullet2000 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csBullet2100 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csBullet2200 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csBullet3000 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csBullet3100 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csBullet3200 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csBulletReset = New System.Windows.Forms.ToolStripMenuItem()
        Me.csSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.csSearch2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.csPhotoPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.csPhotoPaste1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csPhotoPaste2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csInsertFilePath = New System.Windows.Forms.ToolStripMenuItem()
        Me.csWordPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.csFaceMark = New System.Windows.Forms.ToolStripMenuItem()
        Me.csIconImage = New System.Windows.Forms.ToolStripMenuItem()
        Me.csDateAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.csTimeAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.csSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.csFavorite = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator80 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.csTextEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.csRtfEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.csUndo2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csRedo2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator50 = New System.Windows.Forms.ToolStripSeparator()
        Me.csCancel = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator43 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator42 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator45 = New System.Windows.Forms.ToolStripSeparator()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ssLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ssLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ssLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ssLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ssLabel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ssLabel6 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ssLabel7 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ssLabel9 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ssLabel8 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripSeparator36 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip7 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.csPhotoDragDropAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.csPhotoDragDropInsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.csPhotoDragDropUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.csSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.csPfDragDropAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.csPfDragDropUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.csSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip10 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.csTabTop2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csTabBottom2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csTabLeft2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csTabRight2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator39 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator40 = New System.Windows.Forms.ToolStripSeparator()
        Me.csCencel3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.csPfClipAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.csPfClipUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.csPfSize = New System.Windows.Forms.ToolStripMenuItem()
        Me.csPfTrim = New System.Windows.Forms.ToolStripMenuItem()
        Me.csPfContrast = New System.Windows.Forms.ToolStripMenuItem()
        Me.csPfString = New System.Windows.Forms.ToolStripMenuItem()
        Me.csPfDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator35 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.csPhotoAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.csPhotoClipAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.csPhotoClipInsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.csPhotoClipUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator37 = New System.Windows.Forms.ToolStripSeparator()
        Me.csPhotoEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.csPhotoSize = New System.Windows.Forms.ToolStripMenuItem()
        Me.csPhotoTrim = New System.Windows.Forms.ToolStripMenuItem()
        Me.csPhotoContrast = New System.Windows.Forms.ToolStripMenuItem()
        Me.csPhotoString = New System.Windows.Forms.ToolStripMenuItem()
        Me.csComment = New System.Windows.Forms.ToolStripMenuItem()
        Me.csPhotoDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.csPhotoLarge = New System.Windows.Forms.ToolStripMenuItem()
        Me.csPhotoPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator51 = New System.Windows.Forms.ToolStripSeparator()
        Me.csPhotoCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.csClipCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator62 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.TabPage22 = New System.Windows.Forms.TabPage()
        Me.Body1 = New System.Windows.Forms.RichTextBox()
        Me.TabPage21 = New System.Windows.Forms.TabPage()
        Me.TabPage23 = New System.Windows.Forms.TabPage()
        Me.TabPage25 = New System.Windows.Forms.TabPage()
        Me.TabPage24 = New System.Windows.Forms.TabPage()
        Me.Calendar1 = New System.Windows.Forms.DataGridView()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.TabPage_Memorial = New System.Windows.Forms.TabPage()
        Me.ToolStrip10 = New System.Windows.Forms.ToolStrip()
        Me.tsConfiguration10 = New System.Windows.Forms.ToolStripButton()
        Me.tsMySchedule10 = New System.Windows.Forms.ToolStripButton()
        Me.tsMemorial10 = New System.Windows.Forms.ToolStripButton()
        Me.tsHelp10 = New System.Windows.Forms.ToolStripButton()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage20 = New System.Windows.Forms.TabPage()
        Me.HelpBtn10 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.BasePanel = New System.Windows.Forms.Panel()
        Me.FavMarkImg = New System.Windows.Forms.PictureBox()
        Me.MainThickBorderTop = New System.Windows.Forms.Label()
        Me.MainThickBorderBottom = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Image28 = New System.Windows.Forms.PictureBox()
        Me.Image27 = New System.Windows.Forms.PictureBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Topics1 = New System.Windows.Forms.RichTextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TabPage26 = New System.Windows.Forms.TabPage()
        Me.TabPage27 = New System.Windows.Forms.TabPage()
        Me.LinkLabel1_2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel1_1 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel1_0 = New System.Windows.Forms.LinkLabel()
        Me.ImageList3 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label41 = New System.Windows.Forms.Label()
        Me.CalendarBase1 = New System.Windows.Forms.Panel()
        Me.ArrowBtnR2 = New System.Windows.Forms.PictureBox()
        Me.ArrowBtnL2 = New System.Windows.Forms.PictureBox()
        Me.ArrowBtnR1 = New System.Windows.Forms.PictureBox()
        Me.ArrowBtnL1 = New System.Windows.Forms.PictureBox()
        Me.LabelTuki1 = New System.Windows.Forms.Label()
        Me.LabelNen1 = New System.Windows.Forms.Label()
        Me.NumericUpDown3 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown()
        Me.SpOpenBtn1 = New System.Windows.Forms.Button()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.SpCloseBtn1 = New System.Windows.Forms.Button()
        Me.SpCloseBtn2 = New System.Windows.Forms.Button()
        Me.SpOpenBtn2 = New System.Windows.Forms.Button()
        Me.Image11 = New System.Windows.Forms.PictureBox()
        Me.KinenbiLabel = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.PhotoGuidePic = New System.Windows.Forms.PictureBox()
        Me.PhotoGuideLabel = New System.Windows.Forms.Label()
        Me.HelpBtn12 = New System.Windows.Forms.PictureBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.FLinkGuideLabel = New System.Windows.Forms.Label()
        Me.HelpBtn9 = New System.Windows.Forms.PictureBox()
        Me.LinkIcon1_2 = New System.Windows.Forms.PictureBox()
        Me.LinkIcon1_0 = New System.Windows.Forms.PictureBox()
        Me.LinkIcon1_1 = New System.Windows.Forms.PictureBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.pfNoPhotoLbl = New System.Windows.Forms.Label()
        Me.Image6 = New System.Windows.Forms.PictureBox()
        Me.Image5 = New System.Windows.Forms.PictureBox()
        Me.ToolStrip5 = New System.Windows.Forms.ToolStrip()
        Me.TsInput5 = New System.Windows.Forms.ToolStripButton()
        Me.tsLarge5 = New System.Windows.Forms.ToolStripButton()
        Me.tsSlide5 = New System.Windows.Forms.ToolStripButton()
        Me.tsNext5 = New System.Windows.Forms.ToolStripButton()
        Me.tsBack5 = New System.Windows.Forms.ToolStripButton()
        Me.tsSelect5 = New System.Windows.Forms.ToolStripButton()
        Me.tsConfiguration5 = New System.Windows.Forms.ToolStripButton()
        Me.TsGroupSel5 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.TsHelp5 = New System.Windows.Forms.ToolStripButton()
        Me.TabPage_TZBoard = New System.Windows.Forms.TabPage()
        Me.TabControl4 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TZBoardPanel = New System.Windows.Forms.Panel()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.TZBoardRTB = New System.Windows.Forms.RichTextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.ToolStrip11 = New System.Windows.Forms.ToolStrip()
        Me.TsHelp11 = New System.Windows.Forms.ToolStripButton()
        Me.TabPage_PFrame = New System.Windows.Forms.TabPage()
        Me.TabControl3 = New System.Windows.Forms.TabControl()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.HelpBtn13 = New System.Windows.Forms.PictureBox()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnMemorial = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnFaceMarkAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnLinkMainte = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnRestore = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnBackupRestore = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnBackup = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnRegBackup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnRegRestore = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnSupport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnPfDialogUpdateMain = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnFavorite = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnStrTemplate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnMySchedule = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnBGMControl = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnBGMVolume = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnWordStoreAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnIconImageAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator61 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnOneTouchFontAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnVideoMainte = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnIwaiHosei = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnOption = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnMoney = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnMemo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnMyPhrase = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnBiorhythm = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnMyPlan = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnMyGarden = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnIDKeeperNX = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnMainWinSize_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnMainWinSize_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnShiharai = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnOperation = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnNewPC = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnKeyHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnKankyo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnSet = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnDesignSaveRestore = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnToolbar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnEnd = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnHensyu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnUndo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnRedo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator60 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnQuickJump = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnBackYear5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnBackYear = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnBackMonth6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnBackMonth = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnBackDay = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnToHome = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnNextDay = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnNextMonth = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnNextMonth6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnNextYear = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnNextYear5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnInput = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnPhotoAddMain = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator84 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnLinkMain = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnWeather = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnHealthInput = New System.Windows.Forms.ToolStripMenuItem()
        Me.mncWeatherInput = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnVideoInput = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator56 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnPhotoPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnPhotoPaste1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnPhotoPaste2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator89 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnDiaryCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator90 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnPocket = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnPOP3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnExternal = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnViewer = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnNoteView = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnMultiView = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnTableView = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnBatchView = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator26 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnPhotoListMain = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnPhotoDisplayMain = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnPhotoView1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnWeatherList = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnHealth = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnCWeatherList = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnCWeatherGraph = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnAllSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnDiarySearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnPhotoSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnVideoSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnFileLinkSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnDiary = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnDiaryPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnDiaryExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.HandImage1 = New System.Windows.Forms.PictureBox()
        Me.ContextMenuStrip6 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.csVideoUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.csVideoDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.csVideoPlay = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator59 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.DiaryListPage = New System.Windows.Forms.TabPage()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ListBasePanel = New System.Windows.Forms.Panel()
        Me.DiaryListThickBottom = New System.Windows.Forms.Label()
        Me.DiaryListThickTop = New System.Windows.Forms.Label()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ToolStrip8 = New System.Windows.Forms.ToolStrip()
        Me.tsDay8 = New System.Windows.Forms.ToolStripButton()
        Me.tsYear8 = New System.Windows.Forms.ToolStripButton()
        Me.tsPopup8 = New System.Windows.Forms.ToolStripButton()
        Me.tsConfiguration8 = New System.Windows.Forms.ToolStripButton()
        Me.tsHelp8 = New System.Windows.Forms.ToolStripButton()
        Me.MyPhrasePage = New System.Windows.Forms.TabPage()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.ToolStrip9 = New System.Windows.Forms.ToolStrip()
        Me.TsSlide9 = New System.Windows.Forms.ToolStripButton()
        Me.TsNext9 = New System.Windows.Forms.ToolStripButton()
        Me.TsBack9 = New System.Windows.Forms.ToolStripButton()
        Me.TsPhraseSel9 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.TsTool9 = New System.Windows.Forms.ToolStripButton()
        Me.TsMyPhraseOpen9 = New System.Windows.Forms.ToolStripButton()
        Me.TsHelp9 = New System.Windows.Forms.ToolStripButton()
        Me.MyPhraseBasePanel = New System.Windows.Forms.Panel()
        Me.MyPhraseThickBottom = New System.Windows.Forms.Label()
        Me.MyPhraseThickTop = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.VideoGuidePic = New System.Windows.Forms.PictureBox()
        Me.VideoGuideLabel = New System.Windows.Forms.Label()
        Me.Timer_MpSlide = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_MpFadeOut = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStrip12 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.csPopup12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csCopy12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csSearch12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator()
        Me.csTextEditor12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csRtfEditor12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator()
        Me.csDate12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator27 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem55 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip13 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.csTabTitle13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator25 = New System.Windows.Forms.ToolStripSeparator()
        Me.csTabTop13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csTabBottom13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csTabLeft13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csTabRight13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator65 = New System.Windows.Forms.ToolStripSeparator()
        Me.csTabCancel13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ContextMenuStrip14 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CsCopy14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.CsCancel14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer5 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer7 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_SpContainer = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_MpFadeIn = New System.Windows.Forms.Timer(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.FileSystemWatcher1 = New System.IO.FileSystemWatcher()
        Me.FileSystemWatcher3 = New System.IO.FileSystemWatcher()
        Me.ToolStrip3.SuspendLayout()
        Me.ContextMenuStrip8.SuspendLayout()
        Me.ContextMenuStrip9.SuspendLayout()
        Me.ContextMenuStrip4.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ContextMenuStrip7.SuspendLayout()
        Me.ContextMenuStrip10.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.ContextMenuStrip3.SuspendLayout()
        CType(Me.Calendar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Memorial.SuspendLayout()
        Me.ToolStrip10.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage20.SuspendLayout()
        CType(Me.HelpBtn10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BasePanel.SuspendLayout()
        CType(Me.FavMarkImg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        CType(Me.Image28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image27, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.CalendarBase1.SuspendLayout()
        CType(Me.ArrowBtnR2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArrowBtnL2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArrowBtnR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArrowBtnL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.PhotoGuidePic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HelpBtn12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.HelpBtn9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LinkIcon1_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LinkIcon1_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LinkIcon1_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        CType(Me.Image6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip5.SuspendLayout()
        Me.TabPage_TZBoard.SuspendLayout()
        Me.TabControl4.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TZBoardPanel.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip11.SuspendLayout()
        Me.TabPage_PFrame.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        CType(Me.HelpBtn13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.HandImage1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip6.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.DiaryListPage.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ListBasePanel.SuspendLayout()
        Me.ToolStrip8.SuspendLayout()
        Me.MyPhrasePage.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip9.SuspendLayout()
        Me.MyPhraseBasePanel.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.VideoGuidePic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip12.SuspendLayout()
        Me.ContextMenuStrip13.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.ContextMenuStrip14.SuspendLayout()
        CType(Me.FileSystemWatcher1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FileSystemWatcher3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tsIconImage
        '
        Me.tsIconImage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsIconImage.Image = CType(resources.GetObject("tsIconImage.Image"), System.Drawing.Image)
        Me.tsIconImage.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsIconImage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsIconImage.Name = "tsIconImage"
        Me.tsIconImage.Size = New System.Drawing.Size(29, 20)
        Me.tsIconImage.Tag = "アイコン画像の挿入"
        Me.tsIconImage.ToolTipText = "アイコン画像の挿入"
        '
        'ToolStripMenuItem
        '
        Me.ToolStripMenuItem.Name = "ToolStripMenuItem"
        Me.ToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.ToolStripMenuItem.Text = "キャンセル"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip3.AutoSize = False
        Me.ToolStrip3.CanOverflow = False
        Me.ToolStrip3.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sbPhoto, Me.ToolStripSeparator52, Me.sbFileLink, Me.sbWeather, Me.sbHealthInput, Me.sbcWeatherInput, Me.ToolStripSeparator49, Me.sbFavorite, Me.ToolStripSeparator57, Me.sbPhotoList, Me.sbPhotoFrame, Me.sbVideoInput, Me.ToolStripSeparator83, Me.sbPOP3, Me.sbPocket, Me.ToolStripSeparator88, Me.sbDiaryCopy})
        Me.ToolStrip3.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 80)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Padding = New System.Windows.Forms.Padding(0)
        Me.ToolStrip3.Size = New System.Drawing.Size(37, 536)
        Me.ToolStrip3.TabIndex = 161
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'sbPhoto
        '
        Me.sbPhoto.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.sbPhoto.Image = CType(resources.GetObject("sbPhoto.Image"), System.Drawing.Image)
        Me.sbPhoto.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.sbPhoto.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.sbPhoto.Margin = New System.Windows.Forms.Padding(0, 120, 0, 2)
        Me.sbPhoto.Name = "sbPhoto"
        Me.sbPhoto.Size = New System.Drawing.Size(36, 20)
        Me.sbPhoto.Tag = "記念写真取り込み"
        Me.sbPhoto.ToolTipText = "記念写真の取り込みウィンドウを開く"
        '
        'ToolStripSeparator52
        '
        Me.ToolStripSeparator52.Name = "ToolStripSeparator52"
        Me.ToolStripSeparator52.Size = New System.Drawing.Size(36, 6)
        Me.ToolStripSeparator52.Tag = "分離記号33"
        '
        'sbFileLink
        '
        Me.sbFileLink.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.sbFileLink.Image = CType(resources.GetObject("sbFileLink.Image"), System.Drawing.Image)
        Me.sbFileLink.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.sbFileLink.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.sbFileLink.Name = "sbFileLink"
        Me.sbFileLink.Size = New System.Drawing.Size(36, 20)
        Me.sbFileLink.Tag = "外部ファイルリンク"
        Me.sbFileLink.ToolTipText = "外部ファイルリンクの登録用ウィンドウを開く"
        '
        'sbWeather
        '
        Me.sbWeather.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.sbWeather.Image = CType(resources.GetObject("sbWeather.Image"), System.Drawing.Image)
        Me.sbWeather.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.sbWeather.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.sbWeather.Name = "sbWeather"
        Me.sbWeather.Size = New System.Drawing.Size(36, 20)
        Me.sbWeather.Tag = "お天気の記録"
        Me.sbWeather.ToolTipText = "お天気の記録用ウィンドウを開く"
        '
        'sbHealthInput
        '
        Me.sbHealthInput.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.sbHealthInput.Image = CType(resources.GetObject("sbHealthInput.Image"), System.Drawing.Image)
        Me.sbHealthInput.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.sbHealthInput.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.sbHealthInput.Name = "sbHealthInput"
        Me.sbHealthInput.Size = New System.Drawing.Size(36, 20)
        Me.sbHealthInput.Tag = "健康の記録"
        Me.sbHealthInput.ToolTipText = "健康の記録用ウィンドウを開く"
        '
        'sbcWeatherInput
        '
        Me.sbcWeatherInput.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.sbcWeatherInput.Image = CType(resources.GetObject("sbcWeatherInput.Image"), System.Drawing.Image)
        Me.sbcWeatherInput.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.sbcWeatherInput.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.sbcWeatherInput.Name = "sbcWeatherInput"
        Me.sbcWeatherInput.Size = New System.Drawing.Size(36, 20)
        Me.sbcWeatherInput.Tag = "気象状況の記録"
        Me.sbcWeatherInput.ToolTipText = "気象状況の記録用ウィンドウを開く"
        '
        'ToolStripSeparator49
        '
        Me.ToolStripSeparator49.Name = "ToolStripSeparator49"
        Me.ToolStripSeparator49.Size = New System.Drawing.Size(36, 6)
        Me.ToolStripSeparator49.Tag = "分離記号30"
        '
        'sbFavorite
        '
        Me.sbFavorite.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.sbFavorite.Image = CType(resources.GetObject("sbFavorite.Image"), System.Drawing.Image)
        Me.sbFavorite.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.sbFavorite.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.sbFavorite.Name = "sbFavorite"
        Me.sbFavorite.Size = New System.Drawing.Size(36, 20)
        Me.sbFavorite.Tag = "お気に入り"
        Me.sbFavorite.ToolTipText = "お気に入りの登録と閲覧ウィンドウを開く"
        '
        'ToolStripSeparator57
        '
        Me.ToolStripSeparator57.Name = "ToolStripSeparator57"
        Me.ToolStripSeparator57.Size = New System.Drawing.Size(36, 6)
        Me.ToolStripSeparator57.Tag = "分離記号32"
        '
        'sbPhotoList
        '
        Me.sbPhotoList.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.sbPhotoList.Image = CType(resources.GetObject("sbPhotoList.Image"), System.Drawing.Image)
        Me.sbPhotoList.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.sbPhotoList.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.sbPhotoList.Name = "sbPhotoList"
        Me.sbPhotoList.Size = New System.Drawing.Size(36, 20)
        Me.sbPhotoList.Tag = "記念写真編集"
        Me.sbPhotoList.ToolTipText = "記念写真の編集ウィンドウを開く"
        '
        'sbPhotoFrame
        '
        Me.sbPhotoFrame.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.sbPhotoFrame.Image = CType(resources.GetObject("sbPhotoFrame.Image"), System.Drawing.Image)
        Me.sbPhotoFrame.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.sbPhotoFrame.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.sbPhotoFrame.Name = "sbPhotoFrame"
        Me.sbPhotoFrame.Size = New System.Drawing.Size(36, 20)
        Me.sbPhotoFrame.Tag = "フォトフレーム取り込み"
        Me.sbPhotoFrame.ToolTipText = "フォトフレームへの写真取り込み用ウィンドウを開く"
        '
        'sbVideoInput
        '
        Me.sbVideoInput.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.sbVideoInput.Image = CType(resources.GetObject("sbVideoInput.Image"), System.Drawing.Image)
        Me.sbVideoInput.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.sbVideoInput.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.sbVideoInput.Name = "sbVideoInput"
        Me.sbVideoInput.Size = New System.Drawing.Size(36, 20)
        Me.sbVideoInput.Tag = "動画の取り込み"
        Me.sbVideoInput.ToolTipText = "動画の取り込み用ウィンドウを開く"
        '
        'ToolStripSeparator83
        '
        Me.ToolStripSeparator83.Name = "ToolStripSeparator83"
        Me.ToolStripSeparator83.Size = New System.Drawing.Size(36, 6)
        Me.ToolStripSeparator83.Tag = "分離記号31"
        '
        'sbPOP3
        '
        Me.sbPOP3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.sbPOP3.Image = CType(resources.GetObject("sbPOP3.Image"), System.Drawing.Image)
        Me.sbPOP3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.sbPOP3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.sbPOP3.Name = "sbPOP3"
        Me.sbPOP3.Size = New System.Drawing.Size(36, 20)
        Me.sbPOP3.Tag = "POP3"
        Me.sbPOP3.ToolTipText = "eMailからの入力用ウィンドウを開く"
        '
        'sbPocket
        '
        Me.sbPocket.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.sbPocket.Image = CType(resources.GetObject("sbPocket.Image"), System.Drawing.Image)
        Me.sbPocket.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.sbPocket.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.sbPocket.Name = "sbPocket"
        Me.sbPocket.Size = New System.Drawing.Size(36, 20)
        Me.sbPocket.Tag = "徒然Pocket"
        Me.sbPocket.ToolTipText = "徒然Pocket.NXからの入力用ウィンドウを開く"
        '
        'ToolStripSeparator88
        '
        Me.ToolStripSeparator88.Name = "ToolStripSeparator88"
        Me.ToolStripSeparator88.Size = New System.Drawing.Size(36, 6)
        Me.ToolStripSeparator88.Tag = "分離記号88"
        '
        'sbDiaryCopy
        '
        Me.sbDiaryCopy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.sbDiaryCopy.Image = CType(resources.GetObject("sbDiaryCopy.Image"), System.Drawing.Image)
        Me.sbDiaryCopy.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.sbDiaryCopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.sbDiaryCopy.Margin = New System.Windows.Forms.Padding(0, 5, 0, 2)
        Me.sbDiaryCopy.Name = "sbDiaryCopy"
        Me.sbDiaryCopy.Size = New System.Drawing.Size(36, 20)
        Me.sbDiaryCopy.Tag = "日記のコピー"
        Me.sbDiaryCopy.ToolTipText = "過去の日記を流用するウィンドウを開く"
        '
        'ContextMenuStrip8
        '
        Me.ContextMenuStrip8.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csToolBarCustomize, Me.ToolStripSeparator28, Me.ToolStripMenuItem})
        Me.ContextMenuStrip8.Name = "ContextMenuStrip8"
        Me.ContextMenuStrip8.Size = New System.Drawing.Size(183, 54)
        '
        'csToolBarCustomize
        '
        Me.csToolBarCustomize.Image = CType(resources.GetObject("csToolBarCustomize.Image"), System.Drawing.Image)
        Me.csToolBarCustomize.Name = "csToolBarCustomize"
        Me.csToolBarCustomize.Size = New System.Drawing.Size(182, 22)
        Me.csToolBarCustomize.Text = "ツールバーのカストマイズ"
        '
        'ToolStripSeparator28
        '
        Me.ToolStripSeparator28.Name = "ToolStripSeparator28"
        Me.ToolStripSeparator28.Size = New System.Drawing.Size(179, 6)
        '
        'ToolStripSeparator31
        '
        Me.ToolStripSeparator31.Name = "ToolStripSeparator31"
        Me.ToolStripSeparator31.Size = New System.Drawing.Size(342, 6)
        '
        'csTabMark
        '
        Me.csTabMark.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csTabMarkW, Me.csTabMarkY, Me.csTabMarkG})
        Me.csTabMark.Name = "csTabMark"
        Me.csTabMark.Size = New System.Drawing.Size(345, 22)
        Me.csTabMark.Text = "記入済みマークのカラー"
        '
        'csTabMarkW
        '
        Me.csTabMarkW.Image = CType(resources.GetObject("csTabMarkW.Image"), System.Drawing.Image)
        Me.csTabMarkW.Name = "csTabMarkW"
        Me.csTabMarkW.Size = New System.Drawing.Size(98, 22)
        Me.csTabMarkW.Text = "白色"
        '
        'csTabMarkY
        '
        Me.csTabMarkY.Image = CType(resources.GetObject("csTabMarkY.Image"), System.Drawing.Image)
        Me.csTabMarkY.Name = "csTabMarkY"
        Me.csTabMarkY.Size = New System.Drawing.Size(98, 22)
        Me.csTabMarkY.Text = "黄色"
        '
        'csTabMarkG
        '
        Me.csTabMarkG.Image = CType(resources.GetObject("csTabMarkG.Image"), System.Drawing.Image)
        Me.csTabMarkG.Name = "csTabMarkG"
        Me.csTabMarkG.Size = New System.Drawing.Size(98, 22)
        Me.csTabMarkG.Text = "緑色"
        '
        'ToolStripSeparator32
        '
        Me.ToolStripSeparator32.Name = "ToolStripSeparator32"
        Me.ToolStripSeparator32.Size = New System.Drawing.Size(342, 6)
        '
        'ToolStripSeparator30
        '
        Me.ToolStripSeparator30.Name = "ToolStripSeparator30"
        Me.ToolStripSeparator30.Size = New System.Drawing.Size(342, 6)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(290, 22)
        Me.ToolStripMenuItem2.Text = "キャンセル"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

End Class
End Namespace
