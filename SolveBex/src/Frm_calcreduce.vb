' The discount / tax calculator of a document line, shared by
' SolveBex and ObdaBex (one source, SolveBex/src/Frm_calcreduce.vb): the till's
' Frm_calcreducetotal without its point/coupon path.
' Before: Calc.Text = start value, TxtAmount.Value = base amount, myFormParameterStrC = "%" or "$".
' After: A = money, B = percent, C = the button taken ("%" or "$"); A = "" means cancelled.
Public Class Frm_calcreduce
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "

    ''' <summary>
    ''' The title is built from myFormParameterStrD and myFormParameterStrC before all four shared
    ''' parameters are cleared. So closing the form without a button leaves A empty, which callers
    ''' read as cancelled. An empty or zero Calc is reset to 0 so the buttons start from a number.
    ''' </summary>
    Private Sub Frm_calcreduce_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If myLanguage = "TH" Then
            Me.Text = Me.Text & " " & myFormParameterStrD & " : " & myFormParameterStrC
        Else
            Me.Text = "Calculate " & myFormParameterStrD & " : " & myFormParameterStrC
            BtnReducepercent.Text = "Disc %"
            BtnReducemoney.Text = "Disc Money"
            BtnExit.Text = "Exit"

            mErrorMsg = "Error : "
        End If

        myFormParameterStrA = ""
        myFormParameterStrB = ""
        myFormParameterStrC = ""
        myFormParameterStrD = ""

        If Calc.Text.Length = 0 OrElse CDec(Calc.Text) = 0 Then
            Calc.Clear()
            Calc.Text = 0
        End If

    End Sub

    Private Sub BtnReducepercent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReducepercent.Click
        Dim mPercent As Decimal = 0D

        mPercent = Calc.Text
        ' The percent is applied to TxtAmount: an amount of 1,250 with 10 in Calc gives A = 125
        ' and B = 10.
        myFormParameterStrA = (TxtAmount.Value * mPercent) / 100
        myFormParameterStrB = mPercent
        myFormParameterStrC = "%"
        Me.Close()
    End Sub

    Private Sub BtnReducemoney_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReducemoney.Click
        ' A money discount is taken as typed, with B set to 0.
        myFormParameterStrA = CDec(Calc.Text)
        myFormParameterStrB = 0.0
        myFormParameterStrC = "$"
        Me.Close()
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub


    Private Sub Frm_calcreduce_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        Else
            If e.KeyCode = Keys.F2 Then
                ' F2 returns Calc's text in A without conversion and leaves B and C empty.
                myFormParameterStrA = Calc.Text
                Me.Close()
            End If
            If (e.KeyCode = Keys.F9) Then
                Me.Close()
            End If
        End If
    End Sub

    Private Sub Frm_calcreduce_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' KeyDown already turns Enter into Tab, so the Enter key character is swallowed here.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

End Class
