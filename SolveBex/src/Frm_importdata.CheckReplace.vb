' Removes apostrophes from the cell values of the import grids for each of the Ap, Ar and St
' groups whose check box is ticked. CheckReplacetoGridView first adds up the rows of every grid it
' will visit to size the progress bar. It then walks each grid row by row and writes the cleaned
' values back into the same cells. Some grids are cleaned through a fixed list of field names
' passed to ReplaceQuote, and the rest column by column with a direct Replace call. Each pass
' reads from the grid's focused row but writes to the loop's row index, so MoveFirst and MoveNext
' keep the two on the same row, and every grid is left focused on its first row.
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Excel = Microsoft.Office.Interop.Excel
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraWaitForm
Imports Stimulsoft.Report
Partial Public Class Frm_importdata
    Inherits Form

    ''' <summary>
    ''' Runs the passes in a fixed order: the Ap grids, then the Ar grids, then the St grids, each
    ''' group only when its check box is ticked. Every exception raised while cleaning is caught and
    ''' dropped inside the loops, so the method always runs through to the last line and fills the
    ''' bar, even when some cells cannot be cleaned.
    ''' </summary>
    Private Function CheckReplacetoGridView()
        ' m is the total row count of the grids that will be walked, and each walked row adds
        ' exactly one to the bar. For example, with only Ap ticked and 10, 3, 2 and 4 rows in its
        ' four grids, m = 19.
        Dim m As Integer = 0
        If ChbAp.Checked = True Then
            ' These four grids are the same four that the Ap branch walks below. A grid added to
            ' or removed from one place needs the same change in the other, or the count no longer
            ' matches the rows stepped.
            m = m + GridViewApcode.RowCount + GridViewApcontact.RowCount + GridViewApgroupcode.RowCount + GridViewApphone.RowCount
        End If
        If ChbAr.Checked = True Then
            ' Five grids here, matching the five Ar passes below.
            m = m + GridViewArcode.RowCount + GridViewArcontact.RowCount + GridViewArgroupcode.RowCount + GridViewArmember.RowCount + GridViewArphone.RowCount
        End If
        If ChbSt.Checked = True Then
            ' Three grids here, matching the three St passes below.
            m = m + GridViewStcodemain.RowCount + GridViewStgroupcode.RowCount + GridViewLocationcode.RowCount
        End If

        ' Starts this run's count from zero. With no box ticked, m is 0, so both Value and Maximum
        ' stay at 0.
        ProgressBar.Value = 0
        ProgressBar.Maximum = m
        If ChbAp.Checked = True Then
            ' Focuses row 0 so that the focused row, which every GetFocusedRowCellValue below
            ' reads, starts on the same row as the loop index.
            GridViewApcode.MoveFirst()
            ' For each row, each listed field is read from the focused row, cleaned and written to
            ' row IApcode. An empty grid runs no iterations and adds nothing to the bar.
            For IApcode As Integer = 0 To GridViewApcode.RowCount - 1
                ' Cells come back as Object. ReplaceQuote cleans only text and gives any other
                ' cell (Nothing, DBNull or a number) back as it is, so later fields of the row
                ' are still cleaned.
                Try
                    ' One Try covers all twenty fields. An exception on any field skips the
                    ' remaining fields of that row, but the row still counts toward the bar and
                    ' the focus still moves on.
                    GridViewApcode.SetRowCellValue(IApcode, "Apcode", ReplaceQuote(GridViewApcode.GetFocusedRowCellValue("Apcode")))
                    GridViewApcode.SetRowCellValue(IApcode, "Aptitle", ReplaceQuote(GridViewApcode.GetFocusedRowCellValue("Aptitle")))
                    GridViewApcode.SetRowCellValue(IApcode, "Apname", ReplaceQuote(GridViewApcode.GetFocusedRowCellValue("Apname")))
                    GridViewApcode.SetRowCellValue(IApcode, "Apcallname", ReplaceQuote(GridViewApcode.GetFocusedRowCellValue("Apcallname")))
                    GridViewApcode.SetRowCellValue(IApcode, "Apgroupcode", ReplaceQuote(GridViewApcode.GetFocusedRowCellValue("Apgroupcode")))
                    GridViewApcode.SetRowCellValue(IApcode, "Apaddr1", ReplaceQuote(GridViewApcode.GetFocusedRowCellValue("Apaddr1")))
                    GridViewApcode.SetRowCellValue(IApcode, "Apaddr2", ReplaceQuote(GridViewApcode.GetFocusedRowCellValue("Apaddr2")))
                    GridViewApcode.SetRowCellValue(IApcode, "Apdocaddr1", ReplaceQuote(GridViewApcode.GetFocusedRowCellValue("Apdocaddr1")))
                    GridViewApcode.SetRowCellValue(IApcode, "Apdocaddr2", ReplaceQuote(GridViewApcode.GetFocusedRowCellValue("Apdocaddr2")))
                    GridViewApcode.SetRowCellValue(IApcode, "Apemail", ReplaceQuote(GridViewApcode.GetFocusedRowCellValue("Apemail")))
                    GridViewApcode.SetRowCellValue(IApcode, "Apwebsite", ReplaceQuote(GridViewApcode.GetFocusedRowCellValue("Apwebsite")))
                    GridViewApcode.SetRowCellValue(IApcode, "Apsex", ReplaceQuote(GridViewApcode.GetFocusedRowCellValue("Apsex")))
                    GridViewApcode.SetRowCellValue(IApcode, "Aplevel", ReplaceQuote(GridViewApcode.GetFocusedRowCellValue("Aplevel")))
                    GridViewApcode.SetRowCellValue(IApcode, "Apcreditmoney", ReplaceQuote(GridViewApcode.GetFocusedRowCellValue("Apcreditmoney")))
                    GridViewApcode.SetRowCellValue(IApcode, "Apcreditday", ReplaceQuote(GridViewApcode.GetFocusedRowCellValue("Apcreditday")))
                    GridViewApcode.SetRowCellValue(IApcode, "Apcomments", ReplaceQuote(GridViewApcode.GetFocusedRowCellValue("Apcomments")))
                    GridViewApcode.SetRowCellValue(IApcode, "Latitude", ReplaceQuote(GridViewApcode.GetFocusedRowCellValue("Latitude")))
                    GridViewApcode.SetRowCellValue(IApcode, "Longitude", ReplaceQuote(GridViewApcode.GetFocusedRowCellValue("Longitude")))
                    GridViewApcode.SetRowCellValue(IApcode, "Aptaxid", ReplaceQuote(GridViewApcode.GetFocusedRowCellValue("Aptaxid")))
                    GridViewApcode.SetRowCellValue(IApcode, "Apbranchcode", ReplaceQuote(GridViewApcode.GetFocusedRowCellValue("Apbranchcode")))
                Catch ex As Exception
                End Try
                ' MoveNext runs outside the Try, so the focus advances even after a failed field.
                ' Without it, every later row would be written with this row's values, because
                ' reads always come from the focused row.
                GridViewApcode.MoveNext()
                ' The bar advances one step per row, not per field.
                ProgressBar.Value = ProgressBar.Value + 1
            Next

            ' Puts the focus back on the first row once the pass is done.
            GridViewApcode.MoveFirst()

            GridViewApcontact.MoveFirst()
            ' Same pattern as the pass above, over six contact fields.
            For IApcontactcode As Integer = 0 To GridViewApcontact.RowCount - 1
                Try
                    ' Apcode is cleaned by the same rule here as in the code grid, so a code
                    ' holding an apostrophe stays equal in both grids. For example, "A'01" becomes
                    ' "A01" in each.
                    GridViewApcontact.SetRowCellValue(IApcontactcode, "Apcode", ReplaceQuote(GridViewApcontact.GetFocusedRowCellValue("Apcode")))
                    GridViewApcontact.SetRowCellValue(IApcontactcode, "Apcontacttitle", ReplaceQuote(GridViewApcontact.GetFocusedRowCellValue("Apcontacttitle")))
                    GridViewApcontact.SetRowCellValue(IApcontactcode, "Apcontactname", ReplaceQuote(GridViewApcontact.GetFocusedRowCellValue("Apcontactname")))
                    GridViewApcontact.SetRowCellValue(IApcontactcode, "Apcontactposition", ReplaceQuote(GridViewApcontact.GetFocusedRowCellValue("Apcontactposition")))
                    GridViewApcontact.SetRowCellValue(IApcontactcode, "Apcontacttel", ReplaceQuote(GridViewApcontact.GetFocusedRowCellValue("Apcontacttel")))
                    GridViewApcontact.SetRowCellValue(IApcontactcode, "Apcontactmail", ReplaceQuote(GridViewApcontact.GetFocusedRowCellValue("Apcontactmail")))
                Catch ex As Exception
                End Try
                GridViewApcontact.MoveNext()
                ProgressBar.Value = ProgressBar.Value + 1
            Next
            GridViewApcontact.MoveFirst()

            GridViewApgroupcode.MoveFirst()
            ' Unlike the field-list passes, this pass cleans every column the grid has and calls
            ' Replace directly on each cell value.
            For IApgroupcode As Integer = 0 To GridViewApgroupcode.RowCount - 1
                ' The Try sits inside the column loop, so a failure costs only that one cell and
                ' the row's other columns are still cleaned.
                For iApgroupcodeColmn As Integer = 0 To GridViewApgroupcode.Columns.Count - 1
                    Try
                        ' Replace is late-bound on the Object cell value. A cell holding Nothing,
                        ' DBNull or a number makes that call throw, the Try catches it, and the
                        ' cell keeps its value. A text cell such as "A'B" is written back as "AB".
                        GridViewApgroupcode.SetRowCellValue(IApgroupcode, GridViewApgroupcode.Columns(iApgroupcodeColmn).FieldName, GridViewApgroupcode.GetFocusedRowCellValue(GridViewApgroupcode.Columns(iApgroupcodeColmn).FieldName).Replace("'", ""))
                    Catch ex As Exception
                    End Try
                Next iApgroupcodeColmn
                ' MoveNext comes after the column loop, so every column of one row is read from
                ' the same focused row.
                GridViewApgroupcode.MoveNext()
                ProgressBar.Value = ProgressBar.Value + 1
            Next IApgroupcode
            GridViewApgroupcode.MoveFirst()

            GridViewApphone.MoveFirst()
            ' Cleans the phone grid column by column, the same way as the group grid above.
            For IApphoneCode As Integer = 0 To GridViewApphone.RowCount - 1
                For iApphoneColmn As Integer = 0 To GridViewApphone.Columns.Count - 1
                    Try
                        GridViewApphone.SetRowCellValue(IApphoneCode, GridViewApphone.Columns(iApphoneColmn).FieldName, GridViewApphone.GetFocusedRowCellValue(GridViewApphone.Columns(iApphoneColmn).FieldName).Replace("'", ""))
                    Catch ex As Exception
                    End Try
                Next iApphoneColmn
                GridViewApphone.MoveNext()
                ProgressBar.Value = ProgressBar.Value + 1
            Next IApphoneCode
            ' Leaves the phone grid on its first row.
            GridViewApphone.MoveFirst()
        End If

        If ChbAr.Checked = True Then
            ' The Ar branch follows the same read, write and MoveNext pattern as the Ap branch,
            ' over five grids.
            GridViewArcode.MoveFirst()
            For IArcode As Integer = 0 To GridViewArcode.RowCount - 1
                Try
                    ' Only the columns named below are cleaned, and any other column keeps its
                    ' apostrophes. A listed name that the grid does not have is left alone.
                    GridViewArcode.SetRowCellValue(IArcode, "Arcode", ReplaceQuote(GridViewArcode.GetFocusedRowCellValue("Arcode")))
                    GridViewArcode.SetRowCellValue(IArcode, "Artitle", ReplaceQuote(GridViewArcode.GetFocusedRowCellValue("Artitle")))
                    GridViewArcode.SetRowCellValue(IArcode, "Arname", ReplaceQuote(GridViewArcode.GetFocusedRowCellValue("Arname")))
                    GridViewArcode.SetRowCellValue(IArcode, "Arcallname", ReplaceQuote(GridViewArcode.GetFocusedRowCellValue("Arcallname")))
                    GridViewArcode.SetRowCellValue(IArcode, "Argroupcode", ReplaceQuote(GridViewArcode.GetFocusedRowCellValue("Argroupcode")))
                    GridViewArcode.SetRowCellValue(IArcode, "Araddr1", ReplaceQuote(GridViewArcode.GetFocusedRowCellValue("Araddr1")))
                    GridViewArcode.SetRowCellValue(IArcode, "Araddr2", ReplaceQuote(GridViewArcode.GetFocusedRowCellValue("Araddr2")))
                    GridViewArcode.SetRowCellValue(IArcode, "Ardocaddr1", ReplaceQuote(GridViewArcode.GetFocusedRowCellValue("Ardocaddr1")))
                    GridViewArcode.SetRowCellValue(IArcode, "Ardocaddr2", ReplaceQuote(GridViewArcode.GetFocusedRowCellValue("Ardocaddr2")))
                    GridViewArcode.SetRowCellValue(IArcode, "Aremail", ReplaceQuote(GridViewArcode.GetFocusedRowCellValue("Aremail")))
                    GridViewArcode.SetRowCellValue(IArcode, "Arwebsite", ReplaceQuote(GridViewArcode.GetFocusedRowCellValue("Arwebsite")))
                    GridViewArcode.SetRowCellValue(IArcode, "Arsex", ReplaceQuote(GridViewArcode.GetFocusedRowCellValue("Arsex")))
                    GridViewArcode.SetRowCellValue(IArcode, "Arlevel", ReplaceQuote(GridViewArcode.GetFocusedRowCellValue("Arlevel")))
                    GridViewArcode.SetRowCellValue(IArcode, "Arpricetype", ReplaceQuote(GridViewArcode.GetFocusedRowCellValue("Arpricetype")))
                    GridViewArcode.SetRowCellValue(IArcode, "Armember", ReplaceQuote(GridViewArcode.GetFocusedRowCellValue("Armember")))
                    GridViewArcode.SetRowCellValue(IArcode, "Arcomments", ReplaceQuote(GridViewArcode.GetFocusedRowCellValue("Arcomments")))
                    GridViewArcode.SetRowCellValue(IArcode, "Latitude", ReplaceQuote(GridViewArcode.GetFocusedRowCellValue("Latitude")))
                    GridViewArcode.SetRowCellValue(IArcode, "Longitude", ReplaceQuote(GridViewArcode.GetFocusedRowCellValue("Longitude")))
                    GridViewArcode.SetRowCellValue(IArcode, "Artaxid", ReplaceQuote(GridViewArcode.GetFocusedRowCellValue("Artaxid")))
                    GridViewArcode.SetRowCellValue(IArcode, "Arbranchcode", ReplaceQuote(GridViewArcode.GetFocusedRowCellValue("Arbranchcode")))
                Catch ex As Exception
                End Try
                ' Advances the focus even if a field of this row failed, so the next row is read
                ' from the right place.
                GridViewArcode.MoveNext()
                ProgressBar.Value = ProgressBar.Value + 1
            Next IArcode

            GridViewArcode.MoveFirst()
            GridViewArcontact.MoveFirst()
            ' Six contact fields, cleaned under one Try per row as in the Ap contact pass.
            For IArcontactcode As Integer = 0 To GridViewArcontact.RowCount - 1
                Try
                    ' Cleaned by the same rule as Arcode in the code grid, so matching codes stay
                    ' matching after cleaning.
                    GridViewArcontact.SetRowCellValue(IArcontactcode, "Arcode", ReplaceQuote(GridViewArcontact.GetFocusedRowCellValue("Arcode")))
                    GridViewArcontact.SetRowCellValue(IArcontactcode, "Arcontacttitle", ReplaceQuote(GridViewArcontact.GetFocusedRowCellValue("Arcontacttitle")))
                    GridViewArcontact.SetRowCellValue(IArcontactcode, "Arcontactname", ReplaceQuote(GridViewArcontact.GetFocusedRowCellValue("Arcontactname")))
                    GridViewArcontact.SetRowCellValue(IArcontactcode, "Arcontactposition", ReplaceQuote(GridViewArcontact.GetFocusedRowCellValue("Arcontactposition")))
                    GridViewArcontact.SetRowCellValue(IArcontactcode, "Arcontacttel", ReplaceQuote(GridViewArcontact.GetFocusedRowCellValue("Arcontacttel")))
                    GridViewArcontact.SetRowCellValue(IArcontactcode, "Arcontactmail", ReplaceQuote(GridViewArcontact.GetFocusedRowCellValue("Arcontactmail")))
                Catch ex As Exception
                End Try
                GridViewArcontact.MoveNext()
                ProgressBar.Value = ProgressBar.Value + 1
            Next

            GridViewArcontact.MoveFirst()
            GridViewArgroupcode.MoveFirst()
            ' Cleans every column of every row, with a separate Try for each cell.
            For IArgroupcode As Integer = 0 To GridViewArgroupcode.RowCount - 1
                For ArgroupcodeColmn As Integer = 0 To GridViewArgroupcode.Columns.Count - 1
                    Try
                        ' A cell that is not text throws on the late-bound Replace and is skipped.
                        ' Text cells lose every apostrophe.
                        GridViewArgroupcode.SetRowCellValue(IArgroupcode, GridViewArgroupcode.Columns(ArgroupcodeColmn).FieldName, GridViewArgroupcode.GetFocusedRowCellValue(GridViewArgroupcode.Columns(ArgroupcodeColmn).FieldName).Replace("'", ""))
                    Catch ex As Exception
                    End Try
                Next ArgroupcodeColmn
                GridViewArgroupcode.MoveNext()
                ProgressBar.Value = ProgressBar.Value + 1
            Next IArgroupcode
            GridViewArgroupcode.MoveFirst()

            GridViewArmember.MoveFirst()
            ' Six member fields under one Try per row. A failing field skips only the fields after
            ' it in that row.
            For IArmemberCode As Integer = 0 To GridViewArmember.RowCount - 1
                Try
                    ' Arcode is cleaned here too, so it stays consistent with the code and contact
                    ' grids.
                    GridViewArmember.SetRowCellValue(IArmemberCode, "Arcode", ReplaceQuote(GridViewArmember.GetFocusedRowCellValue("Arcode")))
                    GridViewArmember.SetRowCellValue(IArmemberCode, "Keepscore", ReplaceQuote(GridViewArmember.GetFocusedRowCellValue("Keepscore")))
                    GridViewArmember.SetRowCellValue(IArmemberCode, "Promotioncode", ReplaceQuote(GridViewArmember.GetFocusedRowCellValue("Promotioncode")))
                    GridViewArmember.SetRowCellValue(IArmemberCode, "Promotiondes", ReplaceQuote(GridViewArmember.GetFocusedRowCellValue("Promotiondes")))
                    GridViewArmember.SetRowCellValue(IArmemberCode, "Membercondition1", ReplaceQuote(GridViewArmember.GetFocusedRowCellValue("Membercondition1")))
                    GridViewArmember.SetRowCellValue(IArmemberCode, "Membercondition2", ReplaceQuote(GridViewArmember.GetFocusedRowCellValue("Membercondition2")))
                Catch ex As Exception
                End Try
                GridViewArmember.MoveNext()
                ProgressBar.Value = ProgressBar.Value + 1
            Next IArmemberCode
            GridViewArmember.MoveFirst()

            GridViewArphone.MoveFirst()
            ' Cleans the phone grid column by column, as in the Ap branch.
            For IArphoneCode As Integer = 0 To GridViewArphone.RowCount - 1
                For iArphoneColmn As Integer = 0 To GridViewArphone.Columns.Count - 1
                    Try
                        GridViewArphone.SetRowCellValue(IArphoneCode, GridViewArphone.Columns(iArphoneColmn).FieldName, GridViewArphone.GetFocusedRowCellValue(GridViewArphone.Columns(iArphoneColmn).FieldName).Replace("'", ""))
                    Catch ex As Exception
                    End Try
                Next iArphoneColmn
                GridViewArphone.MoveNext()
                ProgressBar.Value = ProgressBar.Value + 1
            Next IArphoneCode
            GridViewArphone.MoveFirst()
        End If

        If ChbSt.Checked = True Then
            ' The St branch walks three grids: one field-list pass and two column-by-column
            ' passes.
            GridViewStcodemain.MoveFirst()
            ' The same per-row rule as the suppliers applies: cells that hold no text are left
            ' as they are, and each row advances the bar.
            For IStcodemain As Integer = 0 To GridViewStcodemain.RowCount - 1
                Try
                    ' Sixteen fields under one Try. Stdcost, Stcount and other numeric cells go
                    ' through ReplaceQuote unchanged.
                    GridViewStcodemain.SetRowCellValue(IStcodemain, "Stcode", ReplaceQuote(GridViewStcodemain.GetFocusedRowCellValue("Stcode")))
                    GridViewStcodemain.SetRowCellValue(IStcodemain, "Barcodeitem", ReplaceQuote(GridViewStcodemain.GetFocusedRowCellValue("Barcodeitem")))
                    GridViewStcodemain.SetRowCellValue(IStcodemain, "Stdes", ReplaceQuote(GridViewStcodemain.GetFocusedRowCellValue("Stdes")))
                    GridViewStcodemain.SetRowCellValue(IStcodemain, "Stgroupcode", ReplaceQuote(GridViewStcodemain.GetFocusedRowCellValue("Stgroupcode")))
                    GridViewStcodemain.SetRowCellValue(IStcodemain, "Cuttype", ReplaceQuote(GridViewStcodemain.GetFocusedRowCellValue("Cuttype")))
                    GridViewStcodemain.SetRowCellValue(IStcodemain, "Stdcost", ReplaceQuote(GridViewStcodemain.GetFocusedRowCellValue("Stdcost")))
                    GridViewStcodemain.SetRowCellValue(IStcodemain, "Stcount", ReplaceQuote(GridViewStcodemain.GetFocusedRowCellValue("Stcount")))
                    GridViewStcodemain.SetRowCellValue(IStcodemain, "Locationmain", ReplaceQuote(GridViewStcodemain.GetFocusedRowCellValue("Locationmain")))
                    GridViewStcodemain.SetRowCellValue(IStcodemain, "Brandcode", ReplaceQuote(GridViewStcodemain.GetFocusedRowCellValue("Brandcode")))
                    GridViewStcodemain.SetRowCellValue(IStcodemain, "Colorcode", ReplaceQuote(GridViewStcodemain.GetFocusedRowCellValue("Colorcode")))
                    GridViewStcodemain.SetRowCellValue(IStcodemain, "Classcode", ReplaceQuote(GridViewStcodemain.GetFocusedRowCellValue("Classcode")))
                    GridViewStcodemain.SetRowCellValue(IStcodemain, "Stmodel", ReplaceQuote(GridViewStcodemain.GetFocusedRowCellValue("Stmodel")))
                    GridViewStcodemain.SetRowCellValue(IStcodemain, "Stsize", ReplaceQuote(GridViewStcodemain.GetFocusedRowCellValue("Stsize")))
                    GridViewStcodemain.SetRowCellValue(IStcodemain, "SNtype", ReplaceQuote(GridViewStcodemain.GetFocusedRowCellValue("SNtype")))
                    GridViewStcodemain.SetRowCellValue(IStcodemain, "Stminus", ReplaceQuote(GridViewStcodemain.GetFocusedRowCellValue("Stminus")))
                    GridViewStcodemain.SetRowCellValue(IStcodemain, "Stcomments", ReplaceQuote(GridViewStcodemain.GetFocusedRowCellValue("Stcomments")))
                Catch ex As Exception
                End Try
                ' Keeps the focused row in step with IStcodemain for the next iteration.
                GridViewStcodemain.MoveNext()
                ProgressBar.Value = ProgressBar.Value + 1
            Next IStcodemain

            GridViewStcodemain.MoveFirst()
            GridViewStgroupcode.MoveFirst()
            ' Cleans every column of the group grid, with a Try per cell.
            For IstGroupCode As Integer = 0 To GridViewStgroupcode.RowCount - 1
                For iStgroupcodeColmn As Integer = 0 To GridViewStgroupcode.Columns.Count - 1
                    Try
                        ' As in the other column passes, only text cells change, and a non-text
                        ' cell throws and is skipped.
                        GridViewStgroupcode.SetRowCellValue(IstGroupCode, GridViewStgroupcode.Columns(iStgroupcodeColmn).FieldName, GridViewStgroupcode.GetFocusedRowCellValue(GridViewStgroupcode.Columns(iStgroupcodeColmn).FieldName).Replace("'", ""))
                    Catch ex As Exception
                    End Try
                Next iStgroupcodeColmn
                GridViewStgroupcode.MoveNext()
                ProgressBar.Value = ProgressBar.Value + 1
            Next IstGroupCode
            GridViewStgroupcode.MoveFirst()

            GridViewLocationcode.MoveFirst()
            ' Cleans every column of the location grid, one cell at a time.
            For iLocationcode As Integer = 0 To GridViewLocationcode.RowCount - 1
                For iLocationcodeColmn As Integer = 0 To GridViewLocationcode.Columns.Count - 1
                    Try
                        GridViewLocationcode.SetRowCellValue(iLocationcode, GridViewLocationcode.Columns(iLocationcodeColmn).FieldName, GridViewLocationcode.GetFocusedRowCellValue(GridViewLocationcode.Columns(iLocationcodeColmn).FieldName).Replace("'", ""))
                    Catch ex As Exception
                    End Try
                Next iLocationcodeColmn
                ' Moves the focus to the row the next iteration writes to.
                GridViewLocationcode.MoveNext()
                ProgressBar.Value = ProgressBar.Value + 1
            Next iLocationcode
            ' Leaves the location grid on its first row, like every other grid.
            GridViewLocationcode.MoveFirst()

        End If
        ' Fills the bar whatever the steps added, so it ends full even if a grid's RowCount during
        ' its walk differs from the count taken at the start.
        ProgressBar.Value = ProgressBar.Maximum
    End Function

    ' A text cell without its apostrophes; any other cell (Nothing, DBNull, a number or a date) as it is.
    Private Function ReplaceQuote(ByVal mValue As Object) As Object
        ' TypeOf is False for Nothing and DBNull, so Replace only ever runs on a real string.
        ' Every apostrophe is removed, not only the first: "Lee's 'A'" becomes "Lees A", and "''"
        ' becomes an empty string.
        If TypeOf mValue Is String Then Return CStr(mValue).Replace("'", "")
        ' Returns the same object, so a numeric or date cell is written back with its type
        ' unchanged.
        Return mValue
    End Function
End Class
