Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first in New so that every WithEvents field below is assigned
    ''' before the form is used. Any code added to this constructor that touches a control belongs
    ''' after that call.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes the base Form clean-up run even if disposing the component
        ' container throws. Without it, the form's handle and child controls could be left
        ' unreleased.
        Try
            ' The container is disposed only on an explicit Dispose call (disposing is True). It
            ' is skipped during finalization, and also when the field is still Nothing because no
            ' component was ever placed in it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Passing the same disposing flag to the base class lets Form release its controls and
            ' window handle in the matching mode.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, any Handles clause bound to them follows the field
    ''' itself. Assigning a new item to one of them detaches its handlers from the old item and
    ''' attaches them to the new one.
    ''' </summary>
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The login choices exist three times: here in the main menu, on the toolbar split button and
    ''' in the account context menu. Each is a separate item with its own Click, so a new login mode
    ''' needs all three.
    ''' </summary>
    Friend WithEvents mnuLoginQQ As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The QZone and combined login items follow the same rule as mnuLoginQQ. Each one here has a
    ''' twin among the tsm items on the toolbar and the cm items in the context menu, and each twin
    ''' has its own Click.
    ''' </summary>
    Friend WithEvents mnuLoginQZone As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLoginQQAndQZone As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddAccount As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDeleteAccount As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditAccount As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuCopyAccount As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCopyNickName As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSelectInverted As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolBar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStatusBar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLargeIcon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSmallIcon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuDetails As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuTopMost As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLoginMinimize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMinimizedHide As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOption As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents barTool As System.Windows.Forms.ToolStrip
    Friend WithEvents barStatus As System.Windows.Forms.StatusStrip
    ''' <summary>
    ''' The three ColumnHeader fields chNickname, chAccount and chLastLoginTime are only visible
    ''' while lvAccounts is in Details view. In the other ListView views, only the item text and
    ''' icon are shown.
    ''' </summary>
    Friend WithEvents lvAccounts As System.Windows.Forms.ListView
    Friend WithEvents mnuExternalTools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHelpDocument As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents chNickname As System.Windows.Forms.ColumnHeader
    Friend WithEvents chAccount As System.Windows.Forms.ColumnHeader
    Friend WithEvents chLastLoginTime As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' A ToolStripSplitButton raises ButtonClick when its main face is pressed. Its drop-down
    ''' entries (tsmLoginQQ through tsmLoginCustom) each raise their own Click instead, so the face
    ''' and the entries need separate handlers.
    ''' </summary>
    Friend WithEvents tsbLogin As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents tsmLoginQQ As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmLoginQZone As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmLoginQQAndQZone As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsToolBarSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbAddAccount As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDeleteAccount As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbEditAccount As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsToolBarSeparator2 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' The flag items are declared one by one rather than as an array, so each is a separate event
    ''' source. Numbering starts at 2 and runs to 9, with separators declared between the groups and
    ''' before the reset item.
    ''' </summary>
    Friend WithEvents cmAccountFlag2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmAccountFlag3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmAccountFlag4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmAccountFlagsSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmAccountFlag5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmAccountFlag6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmAccountFlag7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmAccountFlag8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmAccountFlag9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmAccountFlagsSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmResetAccountFlags As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' cmTray is a standalone ContextMenuStrip. It holds cmShowMain, cmExit and cmExitQQ, which are
    ''' distinct objects from the main-menu items mnuExit and mnuExitQQ.
    ''' </summary>
    Friend WithEvents cmTray As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmShowMain As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmTraySeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsStatusBarSeparator2 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' This is a ToolStripButton despite its lab prefix, so it raises Click like any button.
    ''' </summary>
    Friend WithEvents labErrorReport As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuHelpSeparator2 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' The custom login mode is one such triple: mnuLoginCustom in the main menu, tsmLoginCustom on
    ''' the toolbar split button and cmLoginCustom in the context menu. A change to this mode must
    ''' touch all three.
    ''' </summary>
    Friend WithEvents mnuLoginCustom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmLoginCustom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmLoginCustom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAccountsImport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAccountsExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSeparator2 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' A ToolTip is a Component rather than a Control, so disposing the form's controls does not
    ''' reach it. It is released through the components container in Dispose only when it has been
    ''' added to that container.
    ''' </summary>
    Friend WithEvents ttToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents mnuRegister As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuDataTransfer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuExitQQ As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmExitQQ As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGotoQZone As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMailto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUpdate As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Dim at class level makes this field Private to frmMain. Like any Boolean field it starts as
    ''' False, so it reads False until code in the class sets it.
    ''' </summary>
    Dim IsFirstRun As Boolean                               '首次执行即为 True 
End Class
