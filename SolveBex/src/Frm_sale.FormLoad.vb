' When the sale form loads, it adjusts a few controls from global settings, prepares and applies
' the language text, and checks permissions. It then lays the controls out for one of two fixed
' screen sizes and finally clears the inputs. The order matters in two places. The language file
' is created from the form, tab control and grid before SetLanguage runs. mFormtext is read only
' after SetLanguage and SetEdition, so it keeps the caption those calls leave behind.
Imports System.Management
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Partial Public Class Frm_sale
    Inherits System.Windows.Forms.Form

    Private Sub Frm_sale_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim vcol As DevExpress.XtraGrid.Columns.GridColumn
        ' When myVersion is "SS", the barcode button is hidden for the whole session, since
        ' nothing in this handler shows it again.
        If myVersion = "SS" Then
            BtnBarcode.Visible = False
        End If
        ' When myWorkBranch is "Y", the Locationcode column can neither be edited nor focused, so
        ' the user cannot type into it or tab through it. The grid must already have a column with
        ' that exact name, or vcol is Nothing and the next line fails.
        If myWorkBranch = "Y" Then
            With GridView
                vcol = .Columns("Locationcode")
                vcol.OptionsColumn.AllowEdit = False
                vcol.OptionsColumn.AllowFocus = False
            End With
        End If
        myModule.CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        SetEdition()
        mFormtext = Me.Text
        CleckPermission()
        ' Formsizemode runs before ClearText, so in FHD mode the dates set there are already in
        ' place when the inputs are cleared.
        Formsizemode()
        ClearText()
    End Sub
    ''' <summary>
    ''' Only the values "ORG" and "FHD" change anything here. Any other myFormSize keeps the
    ''' designer size and positions, and SetLanguageFHD and SetTempSeek are not called.
    ''' </summary>
    Private Sub Formsizemode()
        ' ORG is the compact layout: the form is 1020 by 615, the FHD tab control is hidden, and
        ' the grid is 209 high with the two rows of totals just below it.
        If myFormSize = "ORG" Then
            Me.Size = New System.Drawing.Size(1020, 615)
            TabControlFHD.Visible = False
            GridControl.Size = New System.Drawing.Size(978, 209)
            BtnAddItem.Location = New System.Drawing.Point(10, 463)
            BtnRemoveItem.Location = New System.Drawing.Point(43, 463)
            BtnInsertrow.Location = New System.Drawing.Point(76, 463)
            LbTotalamount.Location = New System.Drawing.Point(109, 466)
            TxtTotalamount.Location = New System.Drawing.Point(163, 463)
            LbTotalreducepercent.Location = New System.Drawing.Point(273, 466)
            TxtTotalreducepercent.Location = New System.Drawing.Point(335, 463)
            LbTotalreducemoney.Location = New System.Drawing.Point(429, 467)
            TxtTotalreducemoney.Location = New System.Drawing.Point(498, 465)
            BtnCalcreduce.Location = New System.Drawing.Point(606, 464)
            LbTotalpromotion.Location = New System.Drawing.Point(641, 466)
            TxtTotalpromotion.Location = New System.Drawing.Point(710, 464)
            LbTotalnovat.Location = New System.Drawing.Point(817, 467)
            TxtTotalnovat.Location = New System.Drawing.Point(904, 464)
            BtnMoveuprow.Location = New System.Drawing.Point(10, 490)
            BtnMovedownrow.Location = New System.Drawing.Point(43, 490)
            LbTotaltrade.Location = New System.Drawing.Point(99, 493)
            TxtTotaltrade.Location = New System.Drawing.Point(163, 491)
            LbTotaltax.Location = New System.Drawing.Point(276, 495)
            TxtTotaltax.Location = New System.Drawing.Point(335, 491)
            LbTotalall.Location = New System.Drawing.Point(429, 495)
            TxtTotalall.Location = New System.Drawing.Point(498, 492)
            LbTotalremain.Location = New System.Drawing.Point(631, 495)
            TxtTotalremain.Location = New System.Drawing.Point(710, 490)
        End If
        ' FHD grows the grid from 209 to 473 in height, a gain of 264. Every control beneath it
        ' moves down by the same 264, for example 463 + 264 = 727 and 490 + 264 = 754. The X
        ' positions stay the same except TxtTotalamount, which moves from 163 to 165.
        If myFormSize = "FHD" Then
            Me.Size = New System.Drawing.Size(1755, 880)
            TabControlFHD.Visible = True
            GridControl.Size = New System.Drawing.Size(978, 473)
            BtnAddItem.Location = New System.Drawing.Point(10, 727)
            BtnRemoveItem.Location = New System.Drawing.Point(43, 727)
            BtnInsertrow.Location = New System.Drawing.Point(76, 727)
            LbTotalamount.Location = New System.Drawing.Point(109, 730)
            TxtTotalamount.Location = New System.Drawing.Point(165, 727)
            LbTotalreducepercent.Location = New System.Drawing.Point(273, 730)
            TxtTotalreducepercent.Location = New System.Drawing.Point(335, 727)
            LbTotalreducemoney.Location = New System.Drawing.Point(429, 731)
            TxtTotalreducemoney.Location = New System.Drawing.Point(498, 729)
            BtnCalcreduce.Location = New System.Drawing.Point(606, 728)
            LbTotalpromotion.Location = New System.Drawing.Point(641, 730)
            TxtTotalpromotion.Location = New System.Drawing.Point(710, 728)
            LbTotalnovat.Location = New System.Drawing.Point(817, 731)
            TxtTotalnovat.Location = New System.Drawing.Point(904, 728)
            BtnMoveuprow.Location = New System.Drawing.Point(10, 754)
            BtnMovedownrow.Location = New System.Drawing.Point(43, 754)
            LbTotaltrade.Location = New System.Drawing.Point(99, 757)
            TxtTotaltrade.Location = New System.Drawing.Point(163, 755)
            LbTotaltax.Location = New System.Drawing.Point(276, 759)
            TxtTotaltax.Location = New System.Drawing.Point(335, 755)
            LbTotalall.Location = New System.Drawing.Point(429, 759)
            TxtTotalall.Location = New System.Drawing.Point(498, 756)
            LbTotalremain.Location = New System.Drawing.Point(631, 759)
            TxtTotalremain.Location = New System.Drawing.Point(710, 754)
            ' Both date boxes start at the current date and time, and this happens only in FHD
            ' mode, where TabControlFHD is shown.
            TxtBeginday.DateTime = Now
            TxtEndday.DateTime = Now
            SetLanguageFHD()
            SetTempSeek()
        End If
    End Sub
End Class
