Partial Class Frm_main
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolsBtnOpen As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ToolsBtnTransfer As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ToolsBtnRepstock As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ToolsBtnSet As DevComponents.DotNetBar.ButtonX
    Friend WithEvents mnuRepStcode As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuRepStcodeanalysis As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuRepStset As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuRepTransfers As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ToolsBtnReprecvive As DevComponents.DotNetBar.ButtonX
    Friend WithEvents mnuRepRecv As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuRepRecvdetail As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuRepRecvother As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuRepOpen As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ToolsBtnStockprocess As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ToolsBtnRepsale As DevComponents.DotNetBar.ButtonX
    Friend WithEvents mnuRepSale As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuRepSaledetail As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuRepSaleanalysis As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ToolsBtnBarcode As DevComponents.DotNetBar.ButtonX
    Friend WithEvents mnuRepRecvanalysis As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuRepPresale As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuRepPO As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ToolsBtnRepArcard As DevComponents.DotNetBar.ButtonX
    Friend WithEvents mnuRepArcard As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ToolsBtnRepApcard As DevComponents.DotNetBar.ButtonX
    Friend WithEvents mnuRepApcard As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ToolsBtnRepcash As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ToolsBtnRepBasiccode As DevComponents.DotNetBar.ButtonX
    Friend WithEvents mnuRepAradd As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuRepArreduce As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuRepApadd As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuRepApreduce As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuRepArdeposit As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuRepApdeposit As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuRepSalecash As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuRepCashmoney As DevComponents.DotNetBar.ButtonItem
    Private WithEvents DefaultLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents mnuAdjustprice As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuBackupdata As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuAccDBConnect As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents AccountLinkStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnuSetaccount As DevComponents.DotNetBar.ButtonItem

End Class
