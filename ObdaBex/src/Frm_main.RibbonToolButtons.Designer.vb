Partial Class Frm_main
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuStgroupcode As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ToolsBtnCancelsale As DevComponents.DotNetBar.ButtonX
    Friend WithEvents MainStatus As System.Windows.Forms.StatusStrip
    Friend WithEvents LangStatus As System.Windows.Forms.ToolStripStatusLabel
	Public WithEvents DataStatus As System.Windows.Forms.ToolStripStatusLabel
	Public WithEvents UserStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TimerLogin As System.Windows.Forms.Timer
    Friend WithEvents TimerClose As System.Windows.Forms.Timer
    Friend WithEvents TimerShowLang As System.Windows.Forms.Timer
    Friend WithEvents NotifyIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents StyleManager As DevComponents.DotNetBar.StyleManager
    Friend WithEvents MainRibbonControl As DevComponents.DotNetBar.RibbonControl
    Friend WithEvents StartButton As DevComponents.DotNetBar.Office2007StartButton
    Friend WithEvents ItemContainer1 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer2 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer3 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ButtonItemConn As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItemLogin As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItemCal As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItemHelp As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItemAbout As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItemColor As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItemWeb As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItemExit As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ControlBtnAbout As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ControlBtnLang As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ControlBtnHelp As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ControlBtnCal As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ControlBtnHide As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ControlBtnExit As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents PanelEx As DevComponents.DotNetBar.PanelEx
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents PanelKeypad As System.Windows.Forms.Panel
    Friend WithEvents PanelBlankTop As System.Windows.Forms.Panel
    Friend WithEvents ToolsBtnSaletype As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ToolsBtnRecallsale As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ToolsBtnDropsale As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ToolsBtnTaxtype As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ToolsBtnPricetype As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ToolsBtnOpencashdrawer As DevComponents.DotNetBar.ButtonX
    Friend WithEvents BtnPrice As System.Windows.Forms.Button
    Friend WithEvents BtnQuan As System.Windows.Forms.Button
    Friend WithEvents BtnRecivemoney As System.Windows.Forms.Button
    Friend WithEvents BtnReduceall As System.Windows.Forms.Button
    Friend WithEvents BtnPersoncode As System.Windows.Forms.Button
    Friend WithEvents BtnArcode As System.Windows.Forms.Button
    Friend WithEvents LabelTotalallshow As System.Windows.Forms.Label
    Friend WithEvents PanelBlankLeft As System.Windows.Forms.Panel
    Friend WithEvents PanelDisplay As System.Windows.Forms.Panel
    Friend WithEvents PanelInfo As System.Windows.Forms.Panel

End Class
