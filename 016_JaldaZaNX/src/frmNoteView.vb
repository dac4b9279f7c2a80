' Designer-generated part of a Windows Forms form: it declares the form's controls as WithEvents
' fields, so handlers elsewhere in the partial class can attach to them with Handles. It overrides
' Dispose to release the designer's component container. Alongside the controls it keeps plain
' state fields: strings, a load flag, a help-form reference, saved year and month, and a
' picture-box array.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNoteView
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the components throws.
        Try
            ' Components are released only on an explicit Dispose call (disposing True). The
            ' container is Nothing when no designer component needed it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PictureBox5_0 As System.Windows.Forms.PictureBox
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip3 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents csCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents csCancel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents PictureBox9_0 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents TssBackY5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TssBackY As System.Windows.Forms.ToolStripButton
    Friend WithEvents TssBackM As System.Windows.Forms.ToolStripButton
    Friend WithEvents TssBackW As System.Windows.Forms.ToolStripButton
    Friend WithEvents TssHome As System.Windows.Forms.ToolStripButton
    Friend WithEvents TssNextW As System.Windows.Forms.ToolStripButton
    Friend WithEvents TssNextM As System.Windows.Forms.ToolStripButton
    Friend WithEvents TssNextY As System.Windows.Forms.ToolStripButton
    Friend WithEvents TssNextY5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip

    ''' <summary>
    ''' Dim at class level declares Private fields, the same access as the Private fields below.
    ''' </summary>
    Dim togetu As String
    Dim startDate As String
    Dim loadSw As Boolean

    Dim fmHelp As frmHelp

    Private YearSave As Integer
    Private MonthSave As Integer

    ''' <summary>
    ''' The array has no size here and stays Nothing until some code in the class assigns it.
    ''' </summary>
    Private PictureBox4() As PictureBox

    Private InitialHeight As Integer
    Private LargeIdx As Integer

End Class
