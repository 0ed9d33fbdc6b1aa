Imports System.Windows.Forms

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents tsbCopyAccount As System.Windows.Forms.ToolStripButton

    Friend WithEvents tsbCopyNickName As System.Windows.Forms.ToolStripButton

    Friend WithEvents tsToolBarSeparator3 As System.Windows.Forms.ToolStripSeparator

    Friend WithEvents tsbView As System.Windows.Forms.ToolStripDropDownButton

    Friend WithEvents cboSearch As System.Windows.Forms.ComboBox

    Friend WithEvents labSearchPrompt As System.Windows.Forms.Label

    Friend WithEvents tsbTopMost As System.Windows.Forms.ToolStripButton

    Friend WithEvents tsToolBarSeparator4 As System.Windows.Forms.ToolStripSeparator

    Friend WithEvents labInformation As System.Windows.Forms.ToolStripStatusLabel

    Friend WithEvents tsStatusBarSeparator1 As System.Windows.Forms.ToolStripSeparator

    Friend WithEvents labCapsLock As System.Windows.Forms.ToolStripStatusLabel

    Friend WithEvents tmrStatus As System.Windows.Forms.Timer

    Friend WithEvents tsmLargeIcon As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents tsmSmallIcon As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents tsmDetails As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents niTray As System.Windows.Forms.NotifyIcon

    Friend WithEvents imgLarge As System.Windows.Forms.ImageList

    Friend WithEvents imgSmall As System.Windows.Forms.ImageList

    Friend WithEvents imgGeneric As System.Windows.Forms.ImageList

    Friend WithEvents mnuEditSeparator1 As System.Windows.Forms.ToolStripSeparator

    Friend WithEvents mnuAccountFlags As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents mnuAccountFlag0 As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents mnuAccountFlag1 As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents mnuAccountFlag2 As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents mnuAccountFlag3 As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents mnuAccountFlag4 As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents mnuAccountFlag5 As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents mnuAccountFlag6 As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents mnuAccountFlag7 As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents mnuAccountFlag8 As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents mnuAccountFlag9 As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents mnuAccountFlagsSeparator1 As System.Windows.Forms.ToolStripSeparator

    Friend WithEvents cmAccounts As System.Windows.Forms.ContextMenuStrip

    Friend WithEvents cmLoginQQ As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents cmLoginQZone As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents cmLoginQQAndQZone As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents cmAccountsSeparator1 As System.Windows.Forms.ToolStripSeparator

    Friend WithEvents cmAddAccount As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents cmDeleteAccount As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents cmEditAccount As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents cmAccountsSeparator2 As System.Windows.Forms.ToolStripSeparator

    Friend WithEvents cmAccountFlags As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents cmAccountsSeparator3 As System.Windows.Forms.ToolStripSeparator

    Friend WithEvents cmCopyAccount As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents cmCopyNickName As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents mnuResetAccountFlags As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents mnuAccountFlagsSeparator2 As System.Windows.Forms.ToolStripSeparator

    Friend WithEvents cmAccountFlag0 As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents cmAccountFlag1 As System.Windows.Forms.ToolStripMenuItem

End Class
