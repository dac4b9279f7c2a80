Option Explicit On
Option Strict On

Imports Microsoft.Win32
Imports System.IO
Imports TALNOREL_ClassLibrary.NX
Imports TorbeRa.NX.Module1

Namespace TorbeRa.NX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because the field is declared WithEvents, a method in Form1 can bind to its events with a
    ''' Handles clause. Assigning another ToolStripMenuItem to the field moves those bindings to the
    ''' new object, and assigning Nothing detaches them, so a control replaced at run time keeps its
    ''' handlers without AddHandler calls.
    ''' </summary>
    Friend WithEvents tscWeatherGraph As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ToolStripDropDownButton opens its DropDownItems list when pressed and offers no choice of
    ''' its own. The Click of a ToolStripMenuItem inside that list fires only after the user picks
    ''' that item, and picking it closes the list.
    ''' </summary>
    Friend WithEvents tsPhoto As System.Windows.Forms.ToolStripDropDownButton
    ''' <summary>
    ''' Friend makes this item reachable from any code in the same assembly but not from other
    ''' assemblies. Handles clauses in Form1 work whatever the access level is.
    ''' </summary>
    Friend WithEvents tsPhotoList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsPhotoLarge As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Clicking a ToolStripButton does not take focus from the form's active control. A text box
    ''' therefore keeps its caret and selection while the button's Click handler runs, which lets a
    ''' toolbar command act on the current selection.
    ''' </summary>
    Friend WithEvents tsExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsExport As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsBackup As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsMemo As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsMyPhrase As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsMyPlan As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsMyGarden As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsIDKeeperNX As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsTool As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsDesign As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnVersion As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' tsUndo and tsRedo are distinct objects from mnUndo, mnRedo, csUndo2 and csRedo2, and each
    ''' has its own Enabled and Visible values. Changing one leaves the others as they were, so all
    ''' of them have to be set whenever their state should match.
    ''' </summary>
    Friend WithEvents tsUndo As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsRedo As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' tsBackYY, tsNextYY, tsBackMM and tsNextMM each raise their own Click. When one method
    ''' handles several of them through a single Handles list, it tells them apart by comparing
    ''' sender with these fields using Is, not by reading Text, which can change.
    ''' </summary>
    Friend WithEvents tsBackYY As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsNextYY As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsBackMM As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsNextMM As System.Windows.Forms.ToolStripButton
    Friend WithEvents csCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csPfCancel As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' When one ContextMenuStrip is attached to several controls, its SourceControl property names
    ''' the control that opened it. Setting Cancel to True in the Opening event keeps the menu from
    ''' showing at all.
    ''' </summary>
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents csCopy As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ToolStripSeparator only draws a dividing line and is never offered as a choice. If every
    ''' item on one side of it is hidden, the separator still shows at an end of the menu or next to
    ''' another separator unless it is hidden as well.
    ''' </summary>
    Friend WithEvents csSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents csAll_Select As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csSearch2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents csDateAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csTimeAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents csDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csUndo2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csRedo2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator50 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Choosing any enabled item closes its ContextMenuStrip, so an item can dismiss the menu even
    ''' when its Click handler does nothing further. A disabled item is shown greyed and does not
    ''' close the menu.
    ''' </summary>
    Friend WithEvents csCancel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csPfContrast As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator43 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator42 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents csPfSize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csPfTrim As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator45 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents csPfDelete As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A StatusStrip lays out its ToolStripStatusLabel items from left to right. A label with
    ''' Spring set to True takes whatever width the other items leave, and text that does not fit is
    ''' cut off rather than wrapped.
    ''' </summary>
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents csPfClipUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator36 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem21 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip7 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents csPhotoDragDropAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csPhotoDragDropInsert As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csPhotoDragDropUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents csPfDragDropAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csPfDragDropUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A TabControl's Alignment moves its tab headers to Top, Bottom, Left or Right. With visual
    ''' styles enabled, Left and Right can draw the header text incorrectly unless the tabs are
    ''' owner-drawn, so switching among these settings at run time changes more than the position.
    ''' </summary>
    Friend WithEvents csTabBottom2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csTabLeft2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csTabRight2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip10 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents csTabTop2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csPhotoLarge As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator39 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents csPhotoDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csPhotoContrast As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csPhotoEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csPfClipAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator40 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents csCencel3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents csPhotoAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator35 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents csPhotoClipAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip3 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents csPhotoClipInsert As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csPhotoClipUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator37 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents csComment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csPhotoSize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csPhotoTrim As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' A TabControl raises Selecting before it changes page and Selected after. Setting Cancel to
    ''' True in Selecting keeps the current page, and that is the point where a switch to a page
    ''' such as this one can be refused.
    ''' </summary>
    Friend WithEvents TabPage25 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Cell events such as CellClick report RowIndex -1 for a column-header click and ColumnIndex
    ''' -1 for a row-header click. Handlers that index Rows or Cells must reject negative indexes.
    ''' </summary>
    Friend WithEvents Calendar1 As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' Same negative-index rule as Calendar1 for header clicks.
    ''' </summary>
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' Hiding a TabPage or setting Visible to False leaves its tab header in place. Only removing
    ''' the page from TabPages takes the tab away.
    ''' </summary>
    Friend WithEvents TabPage_Memorial As System.Windows.Forms.TabPage
    ''' <summary>
    ''' A PictureBox cannot receive focus, so as a clickable arrow it responds to the mouse only and
    ''' is skipped by Tab and Enter. Two quick clicks raise Click for the first and DoubleClick
    ''' instead of Click for the second, so a fast double press counts once unless DoubleClick is
    ''' handled too.
    ''' </summary>
    Friend WithEvents ArrowBtnR2 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Setting a GroupBox's Enabled to False disables every control inside it. Each child then
    ''' reports Enabled as False, yet its own setting comes back into force when the GroupBox is
    ''' enabled again.
    ''' </summary>
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TabPage26 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage27 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Every image added is stored at ImageSize and ColorDepth, so a larger or deeper image is
    ''' scaled down and reduced when it is added.
    ''' </summary>
    Friend WithEvents ImageList3 As System.Windows.Forms.ImageList
    Friend WithEvents ArrowBtnL2 As System.Windows.Forms.PictureBox
    Friend WithEvents ArrowBtnR1 As System.Windows.Forms.PictureBox
    Friend WithEvents ArrowBtnL1 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' While UseMnemonic is True, a Label treats an ampersand in its Text as an access-key marker,
    ''' so text such as "A&amp;B" shows as AB with B underlined. With AutoSize True the label also
    ''' resizes each time Text changes.
    ''' </summary>
    Friend WithEvents LabelTuki1 As System.Windows.Forms.Label
    Friend WithEvents LabelNen1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Value must stay between Minimum and Maximum. Assigning a value outside that range throws
    ''' ArgumentOutOfRangeException and does not clamp it. Raising Minimum above the current Value
    ''' moves Value up to Minimum.
    ''' </summary>
    Friend WithEvents NumericUpDown3 As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' Same range rule as NumericUpDown3: an out-of-range Value throws and is not clamped.
    ''' </summary>
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TabPage_PFrame As System.Windows.Forms.TabPage
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnMemorial As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnFaceMarkAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnLinkMainte As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnBGMControl As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnBGMVolume As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnBackup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnRestore As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnBackupRestore As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnPfDialogUpdateMain As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnFavorite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnSupport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnOption As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnMemo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnMyPhrase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnMyPlan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnMyGarden As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnIDKeeperNX As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnDesignSaveRestore As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnMainWinSize_0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnMainWinSize_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnKeyHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnShiharai As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' When CheckOnClick is True, a ToolStripMenuItem flips Checked before it raises Click, so a
    ''' Click handler reads the new state. CheckedChanged fires both for changes the user makes and
    ''' for changes made by code.
    ''' </summary>
    Friend WithEvents mnToolbar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnOperation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnKankyo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnSet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnRedo As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Shortcut keys assigned to ToolStripMenuItems such as these are processed by the form even
    ''' while the menu is closed. This works only for enabled items: a disabled item's shortcut does
    ''' nothing and raises no Click.
    ''' </summary>
    Friend WithEvents mnNextMonth As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnBackDay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnNextDay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnBackYear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnNextYear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnBackMonth As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnEnd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnHensyu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnUndo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnToHome As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnInput As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnPhotoAddMain As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnLinkMain As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnWeather As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnHealthInput As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mncWeatherInput As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnPocket As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnViewer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnNoteView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnMultiView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnHealth As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ToolStripStatusLabel has no window of its own. A change to its Text makes the owning
    ''' StatusStrip lay out all its items again, which can shift the labels to its right.
    ''' </summary>
    Friend WithEvents ssLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ssLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ssLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ssLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ssLabel5 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ssLabel6 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents sbWeather As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator49 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents sbPocket As System.Windows.Forms.ToolStripButton
    Friend WithEvents ssLabel8 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents csPhotoPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsMoney As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnMoney As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csWordPaste As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Declared Public rather than Friend, so code in other assemblies can reach this item and
    ''' attach its own handlers with AddHandler. Those handlers run alongside the Handles clauses in
    ''' Form1, in the order the handlers were attached.
    ''' </summary>
    Public WithEvents mnWordStoreAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csParaAfterSet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csParaAfterSet1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csParaAfterSet2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csParaAfterSet3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csParaAfterSet4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator51 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsFontN As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsFontX As System.Windows.Forms.ToolStripButton
    Friend WithEvents ssLabel7 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator61 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' SplitterDistance must lie between Panel1MinSize and the container size minus Panel2MinSize,
    ''' and a value outside that range throws an exception. A saved distance must therefore be
    ''' checked against the current window size before it is restored.
    ''' </summary>
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' Same SplitterDistance range rule as SplitContainer1.
    ''' </summary>
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' Same RichTextBox rules as Body1: SelectionFont is Nothing over mixed fonts, and assigning
    ''' Text discards formatting.
    ''' </summary>
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip8 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsConfiguration8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents csBullet1000 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csBullet2000 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csBullet2100 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csBullet2200 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csBullet3000 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csBullet3100 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csBullet3200 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csBulletReset As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' If AutoScroll is True, a Panel shows scroll bars once its child controls reach past its
    ''' client area. AutoScrollPosition then reads back as negative offsets, for example (0, -120)
    ''' after scrolling down 120 pixels, while assigning it expects the positive (0, 120).
    ''' </summary>
    Friend WithEvents ListBasePanel As System.Windows.Forms.Panel
    ''' <summary>
    ''' PictureBox.Image keeps a reference to the Image object. Disposing that Image while it is
    ''' still assigned makes the next repaint throw, so the property must be cleared or given a new
    ''' image before the old one is disposed.
    ''' </summary>
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents tsDay8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsYear8 As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Same TabControl rules as TabControl1: Left or Right alignment forces Multiline, and
    ''' SelectedIndex is -1 with no pages.
    ''' </summary>
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    ''' <summary>
    ''' Controls placed on a TabPage do not get their window handles until the page is first shown.
    ''' Code that touches them before that, such as reading scroll positions or selecting rows, can
    ''' behave differently than it does once the page has been displayed.
    ''' </summary>
    Friend WithEvents DiaryListPage As System.Windows.Forms.TabPage
    Friend WithEvents MyPhrasePage As System.Windows.Forms.TabPage
    Friend WithEvents MyPhraseBasePanel As System.Windows.Forms.Panel
    ''' <summary>
    ''' Same RichTextBox rules as Body1: SelectionFont is Nothing over mixed fonts, and assigning
    ''' Text discards formatting.
    ''' </summary>
    Friend WithEvents RichTextBox2 As System.Windows.Forms.RichTextBox
    Friend WithEvents ContextMenuStrip12 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents csCopy12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csSearch12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator24 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents csTextEditor12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csRtfEditor12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator27 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem55 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csPhotoCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents csTabHenko2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csTabHenko3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator23 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents csPopup12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csDate12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip10 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsConfiguration10 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator72 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator73 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator74 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator75 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator76 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator77 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator78 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator79 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents csFavorite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator80 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents csSeparator14 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' A ToolStripMenuItem that has DropDownItems opens them as a submenu when the pointer rests on
    ''' it. It still raises its own Click if the user clicks it directly, so a handler on such a
    ''' parent item runs even though no submenu entry was chosen.
    ''' </summary>
    Friend WithEvents csBullet1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csBullet11000 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csBullet12000 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csBullet12100 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csBullet12200 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csBullet13000 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csBullet13100 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csBullet13200 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csBullet1Reset As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csPfString As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csPhotoString As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' When a ToolStrip is narrower than its items need, items whose Overflow setting is AsNeeded
    ''' move into a drop-down at its end. A button moved there still raises its Click as before.
    ''' </summary>
    Friend WithEvents ToolStrip9 As System.Windows.Forms.ToolStrip
    Friend WithEvents TsTool9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsMyPhraseOpen9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnRegBackup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnRegRestore As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csInsertFilePath As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TsNext9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsSlide9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    ''' <summary>
    ''' A ToolStripItem belongs to one strip at a time, and adding it to a second strip removes it
    ''' from the first. Menus that offer the same command, such as CsCopy14 and csCopy12, therefore
    ''' each use a separate item object.
    ''' </summary>
    Friend WithEvents ContextMenuStrip14 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CsCopy14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CsCancel14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CsLinkDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsHelp8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsHelp9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsHelp5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip11 As System.Windows.Forms.ToolStrip
    ''' <summary>
    ''' Same Forms.Timer rules as Timer3: ticks on the UI thread, and Interval must be 1 millisecond
    ''' or more.
    ''' </summary>
    Friend WithEvents Timer5 As System.Windows.Forms.Timer
    ''' <summary>
    ''' With SizeMode set to Zoom, a PictureBox scales the image to fit while keeping its aspect
    ''' ratio. A 400 by 300 image in a 200 by 200 box draws at 200 by 150, with 25-pixel bands above
    ''' and below. With Normal, the image draws at full size from the top-left corner and is
    ''' clipped.
    ''' </summary>
    Friend WithEvents Image6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents TsHelp11 As System.Windows.Forms.ToolStripButton
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents TsInput5 As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' A Label is never selectable, so clicking it leaves focus on the control that had it. Its
    ''' BackColor fills its whole bounds, which lets a thin Label appear as a solid border line.
    ''' </summary>
    Friend WithEvents MainThickBorderBottom As System.Windows.Forms.Label

    '''<summary>写真表示時の配列番号</summary>
    ''' <remarks>右クリックして表示した写真の場合、その写真の添字をセットする</remarks>
    Private curImageIdx As Integer

    '''<summary>カーソル位置のRichTextBox</summary>
    ''' <remarks>最後にカーソルのあった内容欄を保持</remarks>
    Private objRTB As RichTextBox

    '''<summary>写真表示用データセット用イメージ変数</summary>
    Private PhotoImage As Image

    '''<summary>新規追加写真ファイル名格納</summary>
    Private pfPhotoFile As Object

    '''<summary>新規追加写真ファイル格納</summary>
    Private pfImage As Image

    '''<summary>記念日表示位置指定用変数</summary>
    Private kinenbiCtr As Integer

    '''<summary>記念日データ用変数</summary>
    Private kinenbiData As String

    '''<summary>記念日点灯時の区切り用スイッチ</summary>
    Private kinenbiMoveBlinkSw As Boolean

    '''<summary>記念日点灯用カウンタ</summary>
    Private kinenbiBlinkCtr As Integer

    '''<summary>日記編集画面開始時のTabIndex退避</summary>
    Private SelTabIndex As Integer

    '''<summary>内容欄添付写真サムネイル</summary>
    Public Image1() As PictureBox

    '''<summary>内容欄添付写真おおきい画像</summary>
    Public Image2() As PictureBox


    '''<summary>表示倍率変更対象項目保持</summary>
    Public ActiveCtl As RichTextBox

    '''<summary>画面サイズを縮小した時の表示位置Tp保持域</summary>
    Private SpDistanceSave1 As Integer

    '''<summary>特捜バーの後位置保持域</summary>
    Private SpDistanceSave2 As Integer

    '''<summary>特捜バー移動先</summary>
    Private SpDistanceCtr As Integer

    '''<summary>写真・フレーム編集処理保留によるイベントの重複防止</summary>
    Private TsSlideSave As Boolean
    ''' <summary>
    ''' This flag is in the same group as TsSlideSave under the summary above. As a Boolean field it
    ''' starts False.
    ''' </summary>
    Private TsNextSave As Boolean
    ''' <summary>
    ''' TsBackSave is a separate field from TsNextSave and TsSlideSave, so each of these flags is
    ''' set and cleared on its own. None of them is Shared, so every open Form1 instance keeps its
    ''' own set.
    ''' </summary>
    Private TsBackSave As Boolean
    ''' <summary>
    ''' WinForms raises control events on the UI thread one at a time, so event handlers that read
    ''' and write this flag see each other's changes in order without locking. Code running on
    ''' another thread has to go through Invoke to keep that ordering.
    ''' </summary>
    Private TsPhraseSelSave As Boolean

    ''' <summary>写真のオリジナルイメージがセットされるバックアップ画像</summary>
    Private PfOriginalImage As Image

    '''<summary>フェードイン/アウト処理の時の処理区別用</summary>
    Private Timer7Ctr As Integer
    ''' <summary>フェードイン/アウト処理時に保持するイメージ</summary>
    Private PfFadeImage As Image

    '''<summary>リンクObjectを生成するときのTabIndex設定ための一時テーブル</summary>
    Private LinkCtr As Integer
    ''' <summary>ファイルリンクオブジェクトを生成するときのGeneration領域のInsertObjectを取得するためのテーブル</summary>
    Private FileCtr As Integer

    '''<summary>folderから日記DataGridViewにDrag&Drop時のString配列</summary>
    Private DropFileName() As String

    '''<summary>コンテキストメニュー起動時のコントロール保存</summary>
    Private SControl As Control
    '''<summary>右クリック時に計算されたインデックスを一時的に格納する</summary>
    Private SIdx As Integer


End Class
End Namespace
