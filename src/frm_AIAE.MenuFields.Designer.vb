Partial Class frm_AIAE
    Inherits System.Windows.Forms.Form

    Friend WithEvents SplitContainer1 As Global.System.Windows.Forms.SplitContainer
    Friend WithEvents ToolTip1 As Global.System.Windows.Forms.ToolTip
    Friend WithEvents MenuStripAIAE As Global.System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenu_File As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuFile_OpenCFGFile As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuFile_OpenFolderExplorer As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuFile_Separator1 As Global.System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuFile_ConnectNetworkDrive As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuFile_DisconnetNetworkDrive As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuFile_Separator2 As Global.System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuFile_ViewLogs As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuFile_Separator3 As Global.System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuFile_CloseApp As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenu_Settings As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuSettings_DeleteSettings As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As Global.System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuSettings_CFGConfirmUpdates As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuSettings_CFGAutoBackup As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuSettings_Separator1 As Global.System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuSettings_AppCommentSeparator As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuSettings_AppCommentColumn As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuSettings_Separator2 As Global.System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuSettings_AppAutoUpdate As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuSettings_AppRememberPath As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuSettings_AppShowToolTips As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuSettings_AppExternalViewer As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuSettings_GraphicEditor As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuSettings_ConfirmTextureDeletion As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuSettings_RadiosAutoUpdate As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuSettings_RemoveEmptyKeys As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuSettings_KeySortOrder As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuSettings_AutoLastFltsim As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuSettings_Separator3 As Global.System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuSettings_ValidationOptions As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuSettings_Report1 As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuSettings_Report2 As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuSettings_Report3 As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuSettings_DisplayColumns As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenu_Tools As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuTools_DeleteKeys As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuTools_RenumberSections As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuTools_SortSections As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuTools_Separator1 As Global.System.Windows.Forms.ToolStripSeparator
End Class
