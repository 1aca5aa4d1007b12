''' <summary>
''' Picker for discount promotions (Promotionhead rows whose Protype starts with "R"): Frm_seekpromotionfree
''' with another type. A double-click or OK returns Promotioncode in myFormParameterStrA and
''' Promotiondes in myFormParameterStrB.
''' </summary>
Public Class Frm_seekpromotionreduce
    Inherits Frm_seekpromotionfree

    Public Sub New()
        MyBase.New()
        mProtype = "R"
        Me.Name = "Frm_seekpromotionreduce"
        Me.Text = "ค้นหาโปรโมชั่นส่วนลด"
        TabPage1.Text = "ค้นหาโปรโมชั่นส่วนลด"
    End Sub
End Class
