' Declares the designer-managed half of the main window: a folder-and-memo tree beside a split
' panel, a menu bar with a matching toolbar, context menu items, a tray icon, a timer and a status
' label, plus the window's own state fields. The fields hold the start-up load flag, tree
' drag-and-drop state, the saved window state, print progress, tree icon indices, an external
' process and file paths. The constructor builds the controls through InitializeComponent, and
' Dispose releases the component container before the base form.
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Users

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Timer1 As Timer
    Friend WithEvents NotifyIcon1 As NotifyIcon
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Splitter1 As Splitter
    ''' <summary>
    ''' The integer icon fields further down are positions in the tree's image list, so reordering
    ''' that list's images changes which icon each field selects.
    ''' </summary>
    Friend WithEvents TreeView1 As TreeView
    Friend WithEvents ImageList2 As ImageList
    Friend WithEvents MenuStrip1 As MenuStrip
    ''' <summary>
    ''' Several menu items here share a suffix with a toolbar button below (Close, Open, Preview,
    ''' PageSet, Undo, Redo, Grid, Editor, ShortCut), so a change to one of a pair usually needs the
    ''' same change to the other.
    ''' </summary>
    Friend WithEvents mnFile As ToolStripMenuItem
    Friend WithEvents mnHensyu As ToolStripMenuItem
    Friend WithEvents mnHojo As ToolStripMenuItem
    Friend WithEvents mnSettei As ToolStripMenuItem
    Friend WithEvents mnFdClose As ToolStripMenuItem
    Friend WithEvents mnFdOpen As ToolStripMenuItem
    Friend WithEvents mnPreview As ToolStripMenuItem
    Friend WithEvents mnPageSet As ToolStripMenuItem
    Friend WithEvents mnEnd As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents mnUndo As ToolStripMenuItem
    Friend WithEvents mnRedo As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents mnGrid As ToolStripMenuItem
    Friend WithEvents mnEditor As ToolStripMenuItem
    Friend WithEvents mnShortCut As ToolStripMenuItem
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents tsExit As ToolStripButton
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents tsClose As ToolStripButton
    Friend WithEvents tsOpen As ToolStripButton
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents tsPreview As ToolStripButton
    Friend WithEvents tsPageSet As ToolStripButton
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    Friend WithEvents tsUndo As ToolStripButton
    Friend WithEvents tsRedo As ToolStripButton
    Friend WithEvents tsGrid As ToolStripButton
    Friend WithEvents ToolStripSeparator9 As ToolStripSeparator
    Friend WithEvents tsEditor As ToolStripButton
    Friend WithEvents tsShortCut As ToolStripButton
    Friend WithEvents cmDateAdd1 As ToolStripMenuItem
    Friend WithEvents cmDateAdd2 As ToolStripMenuItem
    Friend WithEvents cmDateAdd3 As ToolStripMenuItem
    Friend WithEvents cmDateAdd4 As ToolStripMenuItem
    Friend WithEvents cmDateAdd5 As ToolStripMenuItem
    Friend WithEvents cmTimeAdd As ToolStripMenuItem
    Friend WithEvents cmTimeAdd1 As ToolStripMenuItem
    Friend WithEvents cmTimeAdd2 As ToolStripMenuItem
    Friend WithEvents cmTimeAdd3 As ToolStripMenuItem
    Friend WithEvents cmTimeAdd4 As ToolStripMenuItem
    Friend WithEvents cmTimeAdd5 As ToolStripMenuItem
    Friend WithEvents cmTimeAdd6 As ToolStripMenuItem
    Friend WithEvents csBullet As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As ToolStripSeparator
    Friend WithEvents csBullet1000 As ToolStripMenuItem
    Friend WithEvents csBullet2000 As ToolStripMenuItem
    Friend WithEvents csBullet2100 As ToolStripMenuItem
    Friend WithEvents csBullet2200 As ToolStripMenuItem
    Friend WithEvents csBullet3000 As ToolStripMenuItem
    Friend WithEvents csBullet3100 As ToolStripMenuItem
    Friend WithEvents csBullet3200 As ToolStripMenuItem
    Friend WithEvents csBulletReset As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As ToolStripLabel
    Friend WithEvents tsOnePoint As ToolStripButton
    Friend WithEvents tsIconImage As ToolStripDropDownButton
    Friend WithEvents tsFaceMark As ToolStripDropDownButton
    Friend WithEvents tsWordInsert As ToolStripDropDownButton
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel

    ''' <summary>
    ''' Starts False, so any handler that checks it before start-up loading sets it behaves as if
    ''' loading has finished.
    ''' </summary>
    Private LoadSw As Boolean = False                                           '起動時、読み込み中：True、読み込み完了：False
    Private PhotoImage As Image
    Private fmHelp As frmHelp                                                   'ヘルプ

    Private memoOpenKey As String
    Private nodeSave As TreeNode                                                'ノード保存
    ''' <summary>
    ''' Typed as Object so it can hold whatever instance a drag starts from, and code reading it
    ''' must cast it back before use.
    ''' </summary>
    Private SourceControl As Object                                             'ノードのドラッグインスタンス
    ''' <summary>
    ''' Zero matches FormWindowState.Normal when the saved value is cast back to that enum.
    ''' </summary>
    Private WindowStateSave As Integer = 0                                      'ウインドウ状態保存
    Private RichTextBoxCls2 As RichTextBoxCls2

    ''' <summary>
    ''' The page counter and print position carry progress across successive page events of one
    ''' print job.
    ''' </summary>
    Private pageCtr As Integer                                                  '印刷用
    Private printPosition As Integer
    ''' <summary>
    ''' Created with the form but not declared WithEvents, so its print events must be attached with
    ''' AddHandler rather than a Handles clause.
    ''' </summary>
    Private PrintDocument1 As New PrintDocument                                 '印刷用

    Private PaperName As String

    'TreeNode用イメージリスト（0:フォルダクローズ、1：フォルダオープン、2:メモ通常、3：メモオープン）
    Private FolderIcon_Close As Integer = 0
    Private FolderIcon_Open As Integer = 1
    Private MemoIcon_Normal As Integer = 2
    Private MemoIcon_Open As Integer = 3
    ''' <summary>
    ''' Created with the form and declared WithEvents, so methods can handle its events, such as
    ''' Exited, through Handles clauses.
    ''' </summary>
    Private WithEvents pr_TextRtf As New Process
    Private TempFile As String
    Private DataFile As String

    ''' <summary>
    ''' Builds every control before any other code touches the Friend fields.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form's cleanup run even when disposing the container
        ' throws.
        Try
            ' Skips the container when called from a finalizer (disposing False) or when the
            ' designer created no components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
