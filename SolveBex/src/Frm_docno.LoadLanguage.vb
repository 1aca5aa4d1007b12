' Sets up the document-number form when it loads. It builds the language grid, then applies
' translated captions and messages from a per-form text file. Next it runs the permission check
' and fills the document numbers. After that it places the controls for the screen-size mode and
' hides rows for the edition. The steps share the globals myFormSize and myEdition and the form
' fields mFormtext, mAddMsg and mErrorMsg. The order matters because SetEdition reads the column
' positions that Formsizemode has just set.
Imports System.IO
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository

Partial Public Class Frm_docno
    Inherits System.Windows.Forms.Form

#Region "Form_Load"
    Private Sub Frm_docno_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' SetLanguage runs after CreateLanguageFileNoGrid, and SetEdition runs after Formsizemode
        ' so the rows it moves up keep their places after loading.
        CreateLanguageFileNoGrid(Me, TabControl)
        SetLanguage()
        ' Me.Text is read only after SetLanguage has run, so mFormtext keeps the caption as it
        ' stands once the language file has been applied.
        mFormtext = Me.Text
        CleckPermission()
        ShowDocno()
        Formsizemode()
        SetEdition()
    End Sub
    ''' <summary>
    ''' Applies one of two fixed layouts chosen by myFormSize, either "ORG" or "FHD". Any other
    ''' value leaves the designer layout untouched. Each layout has four columns: the left run
    ''' boxes, the right-hand labels, the reference boxes and the right-hand run boxes. Rows step 26
    ''' pixels from a top of 22, so the fifteenth left box, TxtTaxslipdocrun, lands at 22 + 14*26 =
    ''' 386.
    ''' </summary>
    Private Sub Formsizemode()
        If myFormSize = "ORG" Then
            Me.Size = New Size(1020, 615)
            TxtArcoderun.Location = New Point(286, 22)
            TxtApcoderun.Location = New Point(286, 48)
            TxtStcoderun.Location = New Point(286, 74)
            TxtPersoncoderun.Location = New Point(286, 100)
            TxtUsercoderun.Location = New Point(286, 126)
            TxtProcoderun.Location = New Point(286, 152)
            TxtApdepositdocrun.Location = New Point(286, 178)
            TxtArdepositdocrun.Location = New Point(286, 204)
            TxtPodocrun.Location = New Point(286, 230)
            TxtRecvdocrun.Location = New Point(286, 256)
            TxtPresaledocrun.Location = New Point(286, 282)
            TxtSaledocrun.Location = New Point(286, 308)
            TxtTempdocrun.Location = New Point(286, 334)
            TxtTaxdocrun.Location = New Point(286, 360)
            TxtTaxslipdocrun.Location = New Point(286, 386)

            ' Labels sit about two pixels below the boxes of their row: 24 against 22, 49 against
            ' 48, and so on.
            LbArpay.Location = New Point(539, 24)
            LbAppay.Location = New Point(539, 49)
            LbArreduce.Location = New Point(539, 75)
            LbApreduce.Location = New Point(539, 101)
            LbAradd.Location = New Point(539, 127)
            LbApadd.Location = New Point(539, 153)
            LbRecvother.Location = New Point(539, 179)
            LbOpen.Location = New Point(539, 205)
            LbTransfer.Location = New Point(539, 231)
            LbSet.Location = New Point(539, 258)
            LbArinvoice.Location = New Point(539, 284)
            LbHoldtax.Location = New Point(539, 310)

            TxtArpaydocref.Location = New Point(704, 22)
            TxtAppaydocref.Location = New Point(704, 48)
            TxtArreducedocref.Location = New Point(704, 74)
            TxtApreducedocref.Location = New Point(704, 100)
            TxtAradddocref.Location = New Point(704, 126)
            TxtApadddocref.Location = New Point(704, 152)
            TxtRecvotherdocref.Location = New Point(704, 178)
            TxtOpendocref.Location = New Point(704, 204)
            TxtTransferdocref.Location = New Point(704, 230)
            TxtSetdocref.Location = New Point(704, 256)
            TxtArinvoicedocref.Location = New Point(704, 282)
            TxtHoldtaxdocref.Location = New Point(704, 308)

            TxtArpaydocrun.Location = New Point(832, 22)
            TxtAppaydocrun.Location = New Point(832, 48)
            TxtArreducedocrun.Location = New Point(832, 74)
            TxtApreducedocrun.Location = New Point(832, 100)
            TxtAradddocrun.Location = New Point(832, 126)
            TxtApadddocrun.Location = New Point(832, 152)
            TxtRecvotherdocrun.Location = New Point(832, 178)
            TxtOpendocrun.Location = New Point(832, 204)
            TxtTransferdocrun.Location = New Point(832, 230)
            TxtSetdocrun.Location = New Point(832, 256)
            TxtArinvoicedocrun.Location = New Point(832, 282)
            TxtHoldtaxdocrun.Location = New Point(832, 308)
            ' Only controls placed directly on each tab page are resized, since just Tbp.Controls
            ' is walked. Boxes inside a nested container keep their designer size, and labels are
            ' never resized.
            For Each Tbp As TabPage In TabControl.TabPages
                For Each ctl As Control In Tbp.Controls
                    If TypeOf ctl Is TextBox Then
                        Dim xCtl As TextBox = ctl
                        xCtl.Size = New Size(122, 20)
                    ElseIf TypeOf ctl Is DevExpress.XtraEditors.CalcEdit Then
                        Dim xCtl As DevExpress.XtraEditors.CalcEdit = ctl
                        xCtl.Size = New Size(122, 20)
                    End If
                Next
            Next
        End If
        ' This is a separate If rather than ElseIf, but the two string tests cannot both be true.
        ' The FHD layout widens the form to 1755x880, shifts every column right and makes the
        ' boxes 190 pixels wide instead of 122.
        If myFormSize = "FHD" Then
            Me.Size = New Size(1755, 880)
            TxtArcoderun.Location = New Point(354, 22)
            TxtApcoderun.Location = New Point(354, 48)
            TxtStcoderun.Location = New Point(354, 74)
            TxtPersoncoderun.Location = New Point(354, 100)
            TxtUsercoderun.Location = New Point(354, 126)
            TxtProcoderun.Location = New Point(354, 152)
            TxtApdepositdocrun.Location = New Point(354, 178)
            TxtArdepositdocrun.Location = New Point(354, 204)
            TxtPodocrun.Location = New Point(354, 230)
            TxtRecvdocrun.Location = New Point(354, 256)
            TxtPresaledocrun.Location = New Point(354, 282)
            TxtSaledocrun.Location = New Point(354, 308)
            TxtTempdocrun.Location = New Point(354, 334)
            TxtTaxdocrun.Location = New Point(354, 360)
            TxtTaxslipdocrun.Location = New Point(354, 386)

            LbArpay.Location = New Point(737, 24)
            LbAppay.Location = New Point(737, 49)
            LbArreduce.Location = New Point(737, 75)
            LbApreduce.Location = New Point(737, 101)
            LbAradd.Location = New Point(737, 127)
            LbApadd.Location = New Point(737, 153)
            LbRecvother.Location = New Point(737, 179)
            LbOpen.Location = New Point(737, 205)
            LbTransfer.Location = New Point(737, 231)
            LbSet.Location = New Point(737, 258)
            LbArinvoice.Location = New Point(737, 284)
            LbHoldtax.Location = New Point(737, 310)

            TxtArpaydocref.Location = New Point(902, 22)
            TxtAppaydocref.Location = New Point(902, 48)
            TxtArreducedocref.Location = New Point(902, 74)
            TxtApreducedocref.Location = New Point(902, 100)
            TxtAradddocref.Location = New Point(902, 126)
            TxtApadddocref.Location = New Point(902, 152)
            TxtRecvotherdocref.Location = New Point(902, 178)
            TxtOpendocref.Location = New Point(902, 204)
            TxtTransferdocref.Location = New Point(902, 230)
            TxtSetdocref.Location = New Point(902, 256)
            TxtArinvoicedocref.Location = New Point(902, 282)
            TxtHoldtaxdocref.Location = New Point(902, 308)

            TxtArpaydocrun.Location = New Point(1098, 22)
            TxtAppaydocrun.Location = New Point(1098, 48)
            TxtArreducedocrun.Location = New Point(1098, 74)
            TxtApreducedocrun.Location = New Point(1098, 100)
            TxtAradddocrun.Location = New Point(1098, 126)
            TxtApadddocrun.Location = New Point(1098, 152)
            TxtRecvotherdocrun.Location = New Point(1098, 178)
            TxtOpendocrun.Location = New Point(1098, 204)
            TxtTransferdocrun.Location = New Point(1098, 230)
            TxtSetdocrun.Location = New Point(1098, 256)
            TxtArinvoicedocrun.Location = New Point(1098, 282)
            TxtHoldtaxdocrun.Location = New Point(1098, 308)
            ' This is the same direct-child resize as in the ORG branch, using the wider FHD
            ' width.
            For Each Tbp As TabPage In TabControl.TabPages
                For Each ctl As Control In Tbp.Controls
                    If TypeOf ctl Is TextBox Then
                        Dim xCtl As TextBox = ctl
                        xCtl.Size = New Size(190, 20)
                    ElseIf TypeOf ctl Is DevExpress.XtraEditors.CalcEdit Then
                        Dim xCtl As DevExpress.XtraEditors.CalcEdit = ctl
                        xCtl.Size = New Size(190, 20)
                    End If
                Next
            Next
        End If

    End Sub
    ''' <summary>
    ''' Reads Language\&lt;form Name&gt;.ns under the startup folder. If the file is missing the sub
    ''' returns at once and the designer texts stay. Each line is split on commas, and the trimmed
    ''' first field picks the handler. Text-type keys go to ShowLangText, RBT to ShowLangRadio, FRM
    ''' to ShowLangForm and TST or TSP to ShowLangToolStrip. MSG lines fill the stored add and error
    ''' messages. Lines with any other key are skipped.
    ''' </summary>
    Private Sub SetLanguage()
        Dim FileName As String
        FileName = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not File.Exists(FileName) Then Exit Sub
        Dim Line As String
        ' Read each line of the file into a string until the line is Nothing (EOF) or empty.
        Using objReader As StreamReader = System.IO.File.OpenText(FileName)
            Line = objReader.ReadLine()
            Do While Line IsNot Nothing
                ' A line without commas yields a one-element array, which is harmless for every
                ' key except MSG. That branch reads sText(1) without a bounds check, so an MSG
                ' line must have a second field.
                Dim sText() As String = Split(Line, ",")
                Dim key As String = Trim(sText(0))
                ' Only the key is trimmed. Other fields are passed on as split, so "MSG, ADD" with
                ' a space does not match "ADD" below.
                If key = "LAB" Or key = "BTN" Or key = "CHB" Or key = "TOT" Or key = "GRB" Or key = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, sText)
                End If
                If key = "RBT" Then
                    ShowLangRadio(Me, TabControl, sText)
                End If
                If key = "FRM" Then
                    ShowLangForm(Me, sText)
                End If
                If key = "TST" Or key = "TSP" Then
                    ShowLangToolStrip(Me, sText)
                End If
                If key = "MSG" Then
                    ' Both messages come from the same ShowLangMSG call keyed by the second field.
                    ' If the file holds several ADD or ERR lines, the last one read wins.
                    If sText(1) = "ADD" Then mAddMsg = ShowLangMSG(sText(1), sText)
                    If sText(1) = "ERR" Then mErrorMsg = ShowLangMSG(sText(1), sText)
                End If
                Line = objReader.ReadLine()
                ' VB's Trim turns Nothing into an empty string, so this single test ends the loop
                ' at end of file. It also stops reading at the first blank line, so any lines
                ' after a blank line are ignored. The first line is not tested this way: if it is
                ' blank, its empty key matches nothing and reading goes on.
                If Trim(Line).Length = 0 Then Exit Do
            Loop
            ' The Using block disposes the reader anyway, even if a handler throws part-way
            ' through the file.
            objReader.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Acts only when myEdition is "L"; any other edition keeps all rows. In that edition nine of
    ''' the twelve right-hand rows lose their label, reference box and run box. Only Recvother, Open
    ''' and Holdtax stay, and the left column is not touched.
    ''' </summary>
    Private Sub SetEdition()

        If myEdition = "L" Then
            LbArpay.Visible = False
            LbAppay.Visible = False
            LbArreduce.Visible = False
            LbApreduce.Visible = False
            LbAradd.Visible = False
            LbApadd.Visible = False
            LbTransfer.Visible = False
            LbSet.Visible = False
            LbArinvoice.Visible = False

            TxtArpaydocref.Visible = False
            TxtAppaydocref.Visible = False
            TxtArreducedocref.Visible = False
            TxtApreducedocref.Visible = False
            TxtAradddocref.Visible = False
            TxtApadddocref.Visible = False
            TxtTransferdocref.Visible = False
            TxtSetdocref.Visible = False
            TxtArinvoicedocref.Visible = False

            TxtArpaydocrun.Visible = False
            TxtAppaydocrun.Visible = False
            TxtArreducedocrun.Visible = False
            TxtApreducedocrun.Visible = False
            TxtAradddocrun.Visible = False
            TxtApadddocrun.Visible = False
            TxtTransferdocrun.Visible = False
            TxtSetdocrun.Visible = False
            TxtArinvoicedocrun.Visible = False

            ' The three rows still shown move up into the first three right-hand rows. Each
            ' control keeps its current column position.
            LbRecvother.Location = New Point(LbRecvother.Left, 24)
            ' The tops 22, 48 and 74 for boxes and 24, 49 and 75 for labels are those of rows one
            ' to three in both layouts. Because Left comes from Formsizemode, this works for ORG,
            ' FHD or the designer layout. In FHD, for example, TxtRecvotherdocref moves from
            ' (902,178) to (902,22).
            TxtRecvotherdocref.Location = New Point(TxtRecvotherdocref.Left, 22)
            TxtRecvotherdocrun.Location = New Point(TxtRecvotherdocrun.Left, 22)

            ' In FHD, Open goes from the eighth row to the second: TxtOpendocref moves from
            ' (902,204) to (902,48).
            LbOpen.Location = New Point(LbOpen.Left, 49)
            TxtOpendocref.Location = New Point(TxtOpendocref.Left, 48)
            TxtOpendocrun.Location = New Point(TxtOpendocrun.Left, 48)

            ' Holdtax moves from the twelfth row to the third, which is the row Arreduce used
            ' before it was hidden.
            LbHoldtax.Location = New Point(LbHoldtax.Left, 75)
            TxtHoldtaxdocref.Location = New Point(TxtHoldtaxdocref.Left, 74)
            TxtHoldtaxdocrun.Location = New Point(TxtHoldtaxdocrun.Left, 74)

        End If

    End Sub

#End Region

End Class
