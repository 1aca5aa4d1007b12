Partial Class Frm_main
    Inherits System.Windows.Forms.Form

    Friend WithEvents StyleManager As DevComponents.DotNetBar.StyleManager
    Friend WithEvents ButtonItemUnregis As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ControlBtnLang As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuArcode As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ToolsBtnApcode As DevComponents.DotNetBar.ButtonX
    Friend WithEvents mnuApgroupcode As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuApcode As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ToolsBtnStcode As DevComponents.DotNetBar.ButtonX
    Friend WithEvents mnuLocationcode As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuStgroupcode As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuBrandcode As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuColorcode As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuClasscode As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuStcode As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ToolsBtnSalecode As DevComponents.DotNetBar.ButtonX
    Friend WithEvents mnuRoundcode As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuPersoncode As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents RibbonPanel2 As DevComponents.DotNetBar.RibbonPanel
    Friend WithEvents RibbonTabItem2 As DevComponents.DotNetBar.RibbonTabItem
    Friend WithEvents RibbonPanel3 As DevComponents.DotNetBar.RibbonPanel
    Friend WithEvents RibbonTabItem3 As DevComponents.DotNetBar.RibbonTabItem
    Friend WithEvents ToolsBtnRecv As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ToolsBtnPO As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ToolsBtnApdeposit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents mnuPromotionreduce As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuPromotionfree As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ToolsBtnSale As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ToolsBtnPresale As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ToolsBtnArdeposit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents RibbonPanel6 As DevComponents.DotNetBar.RibbonPanel
    Friend WithEvents RibbonPanel4 As DevComponents.DotNetBar.RibbonPanel
    Friend WithEvents RibbonTabItem4 As DevComponents.DotNetBar.RibbonTabItem
    Friend WithEvents RibbonTabItem5 As DevComponents.DotNetBar.RibbonTabItem
    Friend WithEvents RibbonPanel7 As DevComponents.DotNetBar.RibbonPanel
    Friend WithEvents RibbonTabItem6 As DevComponents.DotNetBar.RibbonTabItem
    Friend WithEvents ToolsBtnApcard As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ToolsBtnAppay As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ToolsBtnArpay As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ToolsBtnArcard As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ToolsBtnApreduce As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ToolsBtnArreduce As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ToolsBtnAradd As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ToolsBtnApadd As DevComponents.DotNetBar.ButtonX
    Friend WithEvents mnuOpencode As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuProjectcode As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ToolsBtnRecvother As DevComponents.DotNetBar.ButtonX

End Class
