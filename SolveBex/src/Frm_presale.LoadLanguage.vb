' Sets up the presale form when it loads: it applies the language text, hides features for the
' "SS" version and the "L" edition, checks permissions and lays out the controls for the chosen
' screen size. Language text comes from per-form ".ns" files in the Language folder next to the
' executable. Each line of such a file is a comma-separated record whose first field picks the
' helper that applies it. The "FHD" layout shows a second tab control and loads its own ".ns" file
' after the main one.
Imports System.IO
Imports DevExpress.XtraGrid.Views.Grid
Partial Public Class Frm_presale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The order matters: the language file is created before it is read, and the title is saved
    ''' only after SetLanguage has run. The layout comes last because the FHD branch loads its own
    ''' text and search setup.
    ''' </summary>
    Private Sub Frm_presale_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' In the "SS" version the barcode button is hidden before any layout or text is applied.
        If myVersion = "SS" Then
            BtnBarcode.Visible = False
        End If
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        SetEdition()
        ' Keeps the form title as it stands after SetLanguage, which may have changed it through
        ' an FRM record.
        mFormtext = Me.Text
        CleckPermission()
        Formsizemode()
        ClearText()
    End Sub
    ''' <summary>
    ''' Only "ORG" and "FHD" are handled; any other myFormSize keeps the designer layout and leaves
    ''' TabControlFHD as designed.
    ''' </summary>
    Private Sub Formsizemode()
        ' ORG keeps the grid 207 high and puts the two button and total rows at y 458 and 485,
        ' with labels 3 pixels lower than their boxes.
        If myFormSize = "ORG" Then
            Me.Size = New Size(1020, 615)
            TabControlFHD.Visible = False
            GridControl.Size = New Size(978, 207)
            BtnAddItem.Location = New Point(10, 458)
            BtnRemoveItem.Location = New Point(43, 458)
            BtnInsertrow.Location = New Point(76, 458)
            LbTotalamount.Location = New Point(110, 461)
            TxtTotalamount.Location = New Point(170, 458)
            LbTotalreducepercent.Location = New Point(278, 461)
            TxtTotalreducepercent.Location = New Point(349, 458)
            LbTotalreducemoney.Location = New Point(445, 461)
            TxtTotalreducemoney.Location = New Point(515, 458)
            LbTotalpromotion.Location = New Point(620, 461)
            TxtTotalpromotion.Location = New Point(692, 458)
            LbTotalnovat.Location = New Point(798, 461)
            TxtTotalnovat.Location = New Point(895, 458)

            BtnMoveuprow.Location = New Point(10, 485)
            BtnMovedownrow.Location = New Point(43, 485)
            LbTotaltrade.Location = New Point(91, 488)
            TxtTotaltrade.Location = New Point(170, 485)
            LbTotaltax.Location = New Point(282, 488)
            TxtTotaltax.Location = New Point(349, 485)
            LbTotalall.Location = New Point(445, 488)
            TxtTotalall.Location = New Point(515, 485)
            LbTotalremain.Location = New Point(621, 488)
            TxtTotalremain.Location = New Point(692, 485)

        End If
        ' FHD makes the grid 473 high, 266 more than ORG, so every control below it moves down by
        ' 266: 458 + 266 = 724 and 485 + 266 = 751. The x positions are the same as in ORG.
        If myFormSize = "FHD" Then
            Me.Size = New Size(1755, 880)
            TabControlFHD.Visible = True
            GridControl.Size = New Size(978, 473)
            BtnAddItem.Location = New Point(10, 724)
            BtnRemoveItem.Location = New Point(43, 724)
            BtnInsertrow.Location = New Point(76, 724)
            LbTotalamount.Location = New Point(110, 727)
            TxtTotalamount.Location = New Point(170, 724)
            LbTotalreducepercent.Location = New Point(278, 727)
            TxtTotalreducepercent.Location = New Point(349, 724)
            LbTotalreducemoney.Location = New Point(445, 727)
            TxtTotalreducemoney.Location = New Point(515, 724)
            LbTotalpromotion.Location = New Point(620, 727)
            TxtTotalpromotion.Location = New Point(692, 724)
            LbTotalnovat.Location = New Point(798, 727)
            TxtTotalnovat.Location = New Point(895, 724)

            BtnMoveuprow.Location = New Point(10, 751)
            BtnMovedownrow.Location = New Point(43, 751)
            LbTotaltrade.Location = New Point(91, 754)
            TxtTotaltrade.Location = New Point(170, 751)
            LbTotaltax.Location = New Point(282, 754)
            TxtTotaltax.Location = New Point(349, 751)
            LbTotalall.Location = New Point(445, 754)
            TxtTotalall.Location = New Point(515, 751)
            LbTotalremain.Location = New Point(621, 754)
            TxtTotalremain.Location = New Point(692, 751)

            ' The date range starts and ends on today before the search tab is translated and set
            ' up.
            TxtBeginday.DateTime = Date.Now
            TxtEndday.DateTime = Date.Now
            SetLanguageFHD()
            SetTempSeek()
        End If
    End Sub
    ''' <summary>
    ''' Reads Language\&lt;form name&gt;.ns and applies each record by its first field. If the file
    ''' is missing, nothing is changed.
    ''' </summary>
    Private Sub SetLanguage()
        Dim mSPath As String
        Dim myStream As StreamReader
        Dim s, s1 As String
        Dim words() As String

        ' The file name comes from Me.Name, so renaming the form needs a matching file.
        mSPath = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not File.Exists(mSPath) Then
            Exit Sub
        End If
        myStream = File.OpenText(mSPath)
        Try
            ' The five combo lists are emptied only once the file is known to exist. A missing
            ' file leaves the designer's items in place.
            ComboPresalestatus.Items.Clear()
            ComboSaletype.Items.Clear()
            ComboArpricetype.Items.Clear()
            ComboArmember.Items.Clear()
            ComboTaxtype.Items.Clear()
            s = myStream.ReadLine
            ' Reading stops at the end of the file or at the first blank or all-space line.
            ' Records after a blank line are never read.
            Do While Not s Is Nothing
                words = Split(s, ",")
                s1 = Trim(words(0))
                ' Tags are compared after trimming, so " LAB" matches. Lines with an unknown tag
                ' are skipped.
                If s1 = "LAB" Or s1 = "BTN" Or s1 = "CHB" Or s1 = "TOT" Or s1 = "GRB" Or s1 = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, words)
                End If
                If s1 = "RBT" Then
                    ShowLangRadio(Me, TabControl, words)
                End If
                If s1 = "CMB" Then
                    ShowLangCombo(Me, TabControl, words)
                End If
                If s1 = "FRM" Then
                    ShowLangForm(Me, words)
                End If
                If s1 = "TST" Or s1 = "TSP" Then
                    ShowLangToolStrip(Me, words)
                End If
                If s1 = "GRD" Then
                    ShowLangGrid(Me, GridView, words)
                End If
                ' For a line like "MSG,ADD,…", words(1) = "ADD" sends the text to mAddMsg. Codes
                ' other than the ten listed are ignored, and a later line with the same code
                ' overwrites the earlier one.
                If s1 = "MSG" Then
                    If words(1) = "ADD" Then
                        mAddMsg = ShowLangMSG(words(1), words)
                    End If
                    If words(1) = "EDT" Then
                        mEditMsg = ShowLangMSG(words(1), words)
                    End If
                    If words(1) = "DEL" Then
                        mDeleteMsg = ShowLangMSG(words(1), words)
                    End If
                    If words(1) = "WAN1" Then
                        mWarningMsg1 = ShowLangMSG(words(1), words)
                    End If
                    If words(1) = "WAN2" Then
                        mWarningMsg2 = ShowLangMSG(words(1), words)
                    End If
                    If words(1) = "WAN3" Then
                        mWarningMsg3 = ShowLangMSG(words(1), words)
                    End If
                    If words(1) = "DUP" Then
                        mDupMsg = ShowLangMSG(words(1), words)
                    End If
                    If words(1) = "DUP2" Then
                        mDupMsg2 = ShowLangMSG(words(1), words)
                    End If
                    If words(1) = "NFD" Then
                        mNotFoundMsg = ShowLangMSG(words(1), words)
                    End If
                    If words(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(words(1), words)
                    End If
                End If
                s = myStream.ReadLine()
                ' Trim of Nothing gives an empty string, so reaching the end of the file also ends
                ' the loop here.
                If Trim(s).Length = 0 Then
                    Exit Do
                End If
            Loop
            myStream.Close()
        Finally
            ' The Finally block disposes the reader even when a helper throws partway through the
            ' file.
            If Not (myStream Is Nothing) Then
                CType(myStream, IDisposable).Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Works the same way as SetLanguage but reads "&lt;form name&gt;FHD.ns" and targets
    ''' TabControlFHD. It has no MSG handling and clears no combos, so it only adds to what
    ''' SetLanguage applied.
    ''' </summary>
    Private Sub SetLanguageFHD()
        Dim mSPath As String
        Dim myStream As StreamReader
        Dim s, s1 As String
        Dim words() As String

        mSPath = Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"
        If Not File.Exists(mSPath) Then
            Exit Sub
        End If
        myStream = File.OpenText(mSPath)
        Try
            s = myStream.ReadLine
            Do While Not s Is Nothing
                words = Split(s, ",")
                s1 = Trim(words(0))
                If s1 = "LAB" Or s1 = "BTN" Or s1 = "CHB" Or s1 = "TOT" Or s1 = "GRB" Or s1 = "TAB" Then
                    ShowLangText(Me, TabControlFHD, ToolTip, words)
                End If
                If s1 = "RBT" Then
                    ShowLangRadio(Me, TabControlFHD, words)
                End If
                If s1 = "CMB" Then
                    ShowLangCombo(Me, TabControlFHD, words)
                End If
                If s1 = "FRM" Then
                    ShowLangForm(Me, words)
                End If
                If s1 = "TST" Or s1 = "TSP" Then
                    ShowLangToolStrip(Me, words)
                End If
                If s1 = "GRD" Then
                    ' GRD records here caption the search grid GridViewSeekpresale, not the item
                    ' grid.
                    ShowLangGrid(Me, GridViewSeekpresale, words)
                End If
                s = myStream.ReadLine()
                If Trim(s).Length = 0 Then
                    Exit Do
                End If
            Loop
            myStream.Close()
        Finally
            If Not (myStream Is Nothing) Then
                CType(myStream, IDisposable).Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' The "L" edition hides the Vatcalc grid column, the member combo with its label, and the
    ''' total-without-VAT field. It also locks the sale type combo.
    ''' </summary>
    Private Sub SetEdition()
        If myEdition = "L" Then
            Dim col As DevExpress.XtraGrid.Columns.GridColumn
            ' The column is looked up by field name, so "Vatcalc" must match a column in GridView.
            col = GridView.Columns("Vatcalc")
            col.Visible = False
            ComboSaletype.Enabled = False
            LbArmember.Visible = False
            ComboArmember.Visible = False
            LbTotalnovat.Visible = False
            TxtTotalnovat.Visible = False
        End If
    End Sub
End Class
