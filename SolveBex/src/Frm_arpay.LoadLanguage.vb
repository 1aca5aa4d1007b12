' Sets up the accounts-payment form on load by building the language file, applying translated
' texts, checking permission, laying out controls for the chosen screen size and clearing the
' inputs. Formsizemode positions the grid and its footer totals for one of two fixed layouts,
' picked by the shared myFormSize value. SetLanguage reads a comma-separated text file named after
' the form, passes each row to a helper chosen by its first field, and keeps message texts in
' form-level fields for later use.
Imports System.Data.SqlClient
Partial Public Class Frm_arpay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' mFormtext is read after SetLanguage has run, so it includes any change that pass makes to
    ''' Me.Text; the layout is set before ClearText runs.
    ''' </summary>
    Private Sub Frm_arpay_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        mFormtext = Me.Text
        CleckPermission()

        Formsizemode()
        ClearText()

    End Sub
    ''' <summary>
    ''' Only "ORG" and "FHD" are handled, and any other value keeps the designer layout. FHD makes
    ''' the grid 272 pixels taller (282 to 554) and moves the footer row down by the same 272 (482
    ''' to 754), so the totals stay just under the grid.
    ''' </summary>
    Private Sub Formsizemode()
        If myFormSize = "ORG" Then

            Me.Size = New System.Drawing.Size(1020, 615)
            Me.TabControlFHD.Visible = False

            GridControl.Size = New System.Drawing.Size(978, 282)
            Me.BtnAddItem.Location = New System.Drawing.Point(10, 482)
            Me.BtnRemoveItem.Location = New System.Drawing.Point(43, 482)
            ' In both layouts each label sits 3 pixels lower than its text box.
            Me.LbTotalpaymoney.Location = New System.Drawing.Point(77, 485)
            Me.TxtTotalpaymoney.Location = New System.Drawing.Point(135, 482)
            Me.LbTotalreduceitem.Location = New System.Drawing.Point(265, 485)
            Me.TxtTotalreduceitem.Location = New System.Drawing.Point(330, 482)
            Me.LbTotaltaxcost.Location = New System.Drawing.Point(448, 485)
            Me.TxtTotaltaxcost.Location = New System.Drawing.Point(524, 482)
            Me.LbTotalplusmoney.Location = New System.Drawing.Point(640, 485)
            Me.TxtTotalplusmoney.Location = New System.Drawing.Point(710, 482)
            Me.LbTotalreceivemoney.Location = New System.Drawing.Point(829, 485)
            Me.TxtTotalreceivemoney.Location = New System.Drawing.Point(885, 482)

        End If


        If myFormSize = "FHD" Then
            Me.Size = New System.Drawing.Size(1755, 880)
            Me.TabControlFHD.Visible = True

            GridControl.Size = New System.Drawing.Size(978, 554)
            Me.BtnAddItem.Location = New System.Drawing.Point(10, 754)
            Me.BtnRemoveItem.Location = New System.Drawing.Point(43, 754)
            Me.LbTotalpaymoney.Location = New System.Drawing.Point(77, 757)
            Me.TxtTotalpaymoney.Location = New System.Drawing.Point(135, 754)
            Me.LbTotalreduceitem.Location = New System.Drawing.Point(265, 757)
            Me.TxtTotalreduceitem.Location = New System.Drawing.Point(330, 754)
            Me.LbTotaltaxcost.Location = New System.Drawing.Point(448, 757)
            Me.TxtTotaltaxcost.Location = New System.Drawing.Point(524, 754)
            Me.LbTotalplusmoney.Location = New System.Drawing.Point(640, 757)
            Me.TxtTotalplusmoney.Location = New System.Drawing.Point(710, 754)
            Me.LbTotalreceivemoney.Location = New System.Drawing.Point(829, 757)
            Me.TxtTotalreceivemoney.Location = New System.Drawing.Point(885, 754)

            ' Both dates are set before SetTempSeek is called, and SetLanguageFHD runs first, so
            ' both calls see the current date and the applied texts.
            Me.TxtBeginday.DateTime = Now()
            Me.TxtEndday.DateTime = Now()

            SetLanguageFHD()
            SetTempSeek()




        End If


    End Sub
    Private Sub SetLanguage()
        Dim ObjReader As System.IO.StreamReader
        Dim mypath As String
        Dim sline As String
        Dim mArray() As String
        Dim Language As String

        ' With no file for this form's Name, nothing is translated and the message fields keep
        ' their current values.
        mypath = Application.StartupPath & "\Language\" & Name & ".ns"
        If Not System.IO.File.Exists(mypath) Then Exit Sub

        ObjReader = System.IO.File.OpenText(mypath)
        Try
            sline = ObjReader.ReadLine
            While Not sline Is Nothing
                ' The first field picks the kind of row; a line with no comma still yields a
                ' one-element array.
                mArray = Split(sline, ",")

                Language = Trim(mArray(0))

                If Language = "LAB" Or Language = "BTN" Or Language = "CHB" Or _
                  Language = "TOT" Or Language = "GRB" Or Language = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, mArray)
                End If

                If Language = "RBT" Then ShowLangRadio(Me, TabControl, mArray)
                If Language = "CMB" Then ShowLangCombo(Me, TabControl, mArray)
                If Language = "FRM" Then ShowLangForm(Me, mArray)
                If Language = "TST" Or Language = "TSP" Then ShowLangToolStrip(Me, mArray)
                If Language = "GRD" Then ShowLangGrid(Me, GridView, mArray)

                ' The second field picks which message field is set, and unknown codes are
                ' skipped. A repeated code overwrites the earlier text, so the last row wins.
                If Language = "MSG" Then
                    If mArray(1) = "ADD" Then mAddMsg = ShowLangMSG(mArray(1), mArray)
                    If mArray(1) = "EDT" Then mEditMsg = ShowLangMSG(mArray(1), mArray)
                    If mArray(1) = "DEL" Then mDeleteMsg = ShowLangMSG(mArray(1), mArray)
                    If mArray(1) = "WAN1" Then mWarningMsg1 = ShowLangMSG(mArray(1), mArray)
                    If mArray(1) = "WAN2" Then mWarningMsg2 = ShowLangMSG(mArray(1), mArray)
                    If mArray(1) = "WAN3" Then mWarningMsg3 = ShowLangMSG(mArray(1), mArray)
                    If mArray(1) = "WAN4" Then mWarningMsg4 = ShowLangMSG(mArray(1), mArray)
                    If mArray(1) = "DUP" Then mDupMsg = ShowLangMSG(mArray(1), mArray)
                    If mArray(1) = "DUP1" Then mDupMsg1 = ShowLangMSG(mArray(1), mArray)
                    If mArray(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(mArray(1), mArray)
                    If mArray(1) = "ERR" Then mErrorMsg = ShowLangMSG(mArray(1), mArray)
                    If mArray(1) = "ARP" Then mARMsg = ShowLangMSG(mArray(1), mArray)

                End If

                sline = ObjReader.ReadLine
                ' At end of file ReadLine gives Nothing and VB's Trim turns it into an empty
                ' string, so this also ends the loop. A blank line in the middle stops reading,
                ' and rows after it are ignored.
                If Trim(sline).Length = 0 Then Exit While
            End While
            ObjReader.Close()
        Finally
            ' Finally disposes the reader even when a helper throws partway through the file.
            If Not ObjReader Is Nothing Then ObjReader.Dispose()

        End Try

    End Sub

End Class
