Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Excel = Microsoft.Office.Interop.Excel
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraWaitForm
Imports Stimulsoft.Report
Partial Public Class Frm_importdata
    Inherits Form

    ''' <summary>
    ''' Removes every apostrophe from the cells of each record group whose checkbox is ticked,
    ''' changing the grid data in place. ProgressBar advances one step per row, not per cell.
    ''' </summary>
    Private Function CheckReplacetoGridView()
        ' Stays 0 when no box is ticked, which leaves Maximum at 0 and no loop running.
        Dim m As Integer = 0
        If ChbAp.Checked = True Then
            m = m + GridViewApcode.RowCount + GridViewApcontact.RowCount + GridViewApgroupcode.RowCount + GridViewApphone.RowCount
        End If
        If ChbAr.Checked = True Then
            m = m + GridViewArcode.RowCount + GridViewArcontact.RowCount + GridViewArgroupcode.RowCount + GridViewArmember.RowCount + GridViewArphone.RowCount
        End If
        If ChbSt.Checked = True Then
            m = m + GridViewStcodemain.RowCount + GridViewStgroupcode.RowCount + GridViewLocationcode.RowCount
        End If

        ' Value is reset before Maximum is lowered, so a Value left over from an earlier run can
        ' never exceed the new Maximum.
        ProgressBar.Value = 0
        ' m counts rows under the same checkbox tests the loops use, so each processed row is one
        ' step. For example, with Ap ticked and 10, 5, 3 and 2 rows in its four grids, Maximum is
        ' 20. If a loop ran more rows than were counted here, Value would pass Maximum and the
        ' ProgressBar would throw.
        ProgressBar.Maximum = m
        If ChbAp.Checked = True Then
            GridViewApcode.MoveFirst()
            For IApcode As Integer = 0 To GridViewApcode.RowCount - 1
                ' Cells come back as Object, so Replace is bound at run time. A cell that is
                ' Nothing, DBNull or not a string throws. The Catch then skips every later field
                ' of this row, while earlier fields keep their cleaned values.
                Try
                    ' Reads come from the focused row, but writes go to row IApcode. The two are
                    ' the same row only because MoveFirst ran before the loop and MoveNext runs
                    ' once per pass. Moving focus anywhere else inside the loop would copy one
                    ' row's text into another.
                    GridViewApcode.SetRowCellValue(IApcode, "Apcode", GridViewApcode.GetFocusedRowCellValue("Apcode").Replace("'", ""))
                    GridViewApcode.SetRowCellValue(IApcode, "Aptitle", GridViewApcode.GetFocusedRowCellValue("Aptitle").Replace("'", ""))
                    GridViewApcode.SetRowCellValue(IApcode, "Apname", GridViewApcode.GetFocusedRowCellValue("Apname").Replace("'", ""))
                    GridViewApcode.SetRowCellValue(IApcode, "Apcallname", GridViewApcode.GetFocusedRowCellValue("Apcallname").Replace("'", ""))
                    GridViewApcode.SetRowCellValue(IApcode, "Apgroupcode", GridViewApcode.GetFocusedRowCellValue("Apgroupcode").Replace("'", ""))
                    GridViewApcode.SetRowCellValue(IApcode, "Apaddr1", GridViewApcode.GetFocusedRowCellValue("Apaddr1").Replace("'", ""))
                    GridViewApcode.SetRowCellValue(IApcode, "Apaddr2", GridViewApcode.GetFocusedRowCellValue("Apaddr2").Replace("'", ""))
                    GridViewApcode.SetRowCellValue(IApcode, "Apdocaddr1", GridViewApcode.GetFocusedRowCellValue("Apdocaddr1").Replace("'", ""))
                    GridViewApcode.SetRowCellValue(IApcode, "Apdocaddr2", GridViewApcode.GetFocusedRowCellValue("Apdocaddr2").Replace("'", ""))
                    GridViewApcode.SetRowCellValue(IApcode, "Apemail", GridViewApcode.GetFocusedRowCellValue("Apemail").Replace("'", ""))
                    GridViewApcode.SetRowCellValue(IApcode, "Apwebsite", GridViewApcode.GetFocusedRowCellValue("Apwebsite").Replace("'", ""))
                    GridViewApcode.SetRowCellValue(IApcode, "Apsex", GridViewApcode.GetFocusedRowCellValue("Apsex").Replace("'", ""))
                    GridViewApcode.SetRowCellValue(IApcode, "Aplevel", GridViewApcode.GetFocusedRowCellValue("Aplevel").Replace("'", ""))
                    GridViewApcode.SetRowCellValue(IApcode, "Apcreditmoney", GridViewApcode.GetFocusedRowCellValue("Apcreditmoney").Replace("'", ""))
                    GridViewApcode.SetRowCellValue(IApcode, "Apcreditday", GridViewApcode.GetFocusedRowCellValue("Apcreditday").Replace("'", ""))
                    GridViewApcode.SetRowCellValue(IApcode, "Apcomments", GridViewApcode.GetFocusedRowCellValue("Apcomments").Replace("'", ""))
                    GridViewApcode.SetRowCellValue(IApcode, "Latitude", GridViewApcode.GetFocusedRowCellValue("Latitude").Replace("'", ""))
                    GridViewApcode.SetRowCellValue(IApcode, "Longitude", GridViewApcode.GetFocusedRowCellValue("Longitude").Replace("'", ""))
                    GridViewApcode.SetRowCellValue(IApcode, "Aptaxid", GridViewApcode.GetFocusedRowCellValue("Aptaxid").Replace("'", ""))
                    GridViewApcode.SetRowCellValue(IApcode, "Apbranchcode", GridViewApcode.GetFocusedRowCellValue("Apbranchcode").Replace("'", ""))
                Catch ex As Exception
                End Try
                GridViewApcode.MoveNext()
                ' Stepped outside the Try, so a row that fails still counts toward Maximum.
                ProgressBar.Value = ProgressBar.Value + 1
            Next

            ' Returns focus to the first row once the pass is done, so this view is left as it was
            ' found.
            GridViewApcode.MoveFirst()

            GridViewApcontact.MoveFirst()
            For IApcontactcode As Integer = 0 To GridViewApcontact.RowCount - 1
                Try
                    ' Apcode is cleaned here the same way as in GridViewApcode, so both grids end
                    ' with the same text for a code that held apostrophes.
                    GridViewApcontact.SetRowCellValue(IApcontactcode, "Apcode", GridViewApcontact.GetFocusedRowCellValue("Apcode").Replace("'", ""))
                    GridViewApcontact.SetRowCellValue(IApcontactcode, "Apcontacttitle", GridViewApcontact.GetFocusedRowCellValue("Apcontacttitle").Replace("'", ""))
                    GridViewApcontact.SetRowCellValue(IApcontactcode, "Apcontactname", GridViewApcontact.GetFocusedRowCellValue("Apcontactname").Replace("'", ""))
                    GridViewApcontact.SetRowCellValue(IApcontactcode, "Apcontactposition", GridViewApcontact.GetFocusedRowCellValue("Apcontactposition").Replace("'", ""))
                    GridViewApcontact.SetRowCellValue(IApcontactcode, "Apcontacttel", GridViewApcontact.GetFocusedRowCellValue("Apcontacttel").Replace("'", ""))
                    GridViewApcontact.SetRowCellValue(IApcontactcode, "Apcontactmail", GridViewApcontact.GetFocusedRowCellValue("Apcontactmail").Replace("'", ""))
                Catch ex As Exception
                End Try
                GridViewApcontact.MoveNext()
                ProgressBar.Value = ProgressBar.Value + 1
            Next
            GridViewApcontact.MoveFirst()

            GridViewApgroupcode.MoveFirst()
            For IApgroupcode As Integer = 0 To GridViewApgroupcode.RowCount - 1
                ' The same focused-row pairing holds here: the inner loop reads every column from
                ' the focused row, and MoveNext runs only after all of them.
                For iApgroupcodeColmn As Integer = 0 To GridViewApgroupcode.Columns.Count - 1
                    Try
                        ' This group is cleaned column by column, so every column in the view is
                        ' covered without naming it. A failing cell skips only itself rather than
                        ' the rest of the row.
                        GridViewApgroupcode.SetRowCellValue(IApgroupcode, GridViewApgroupcode.Columns(iApgroupcodeColmn).FieldName, GridViewApgroupcode.GetFocusedRowCellValue(GridViewApgroupcode.Columns(iApgroupcodeColmn).FieldName).Replace("'", ""))
                    Catch ex As Exception
                    End Try
                Next iApgroupcodeColmn
                GridViewApgroupcode.MoveNext()
                ProgressBar.Value = ProgressBar.Value + 1
            Next IApgroupcode
            GridViewApgroupcode.MoveFirst()

            GridViewApphone.MoveFirst()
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
            GridViewApphone.MoveFirst()
        End If

        If ChbAr.Checked = True Then
            GridViewArcode.MoveFirst()
            For IArcode As Integer = 0 To GridViewArcode.RowCount - 1
                Try
                    ' Only the columns named below are cleaned, and any other column keeps its
                    ' apostrophes. A listed name that the grid cannot read throws and skips the
                    ' rest of the row.
                    GridViewArcode.SetRowCellValue(IArcode, "Arcode", GridViewArcode.GetFocusedRowCellValue("Arcode").Replace("'", ""))
                    GridViewArcode.SetRowCellValue(IArcode, "Artitle", GridViewArcode.GetFocusedRowCellValue("Artitle").Replace("'", ""))
                    GridViewArcode.SetRowCellValue(IArcode, "Arname", GridViewArcode.GetFocusedRowCellValue("Arname").Replace("'", ""))
                    GridViewArcode.SetRowCellValue(IArcode, "Arcallname", GridViewArcode.GetFocusedRowCellValue("Arcallname").Replace("'", ""))
                    GridViewArcode.SetRowCellValue(IArcode, "Argroupcode", GridViewArcode.GetFocusedRowCellValue("Argroupcode").Replace("'", ""))
                    GridViewArcode.SetRowCellValue(IArcode, "Araddr1", GridViewArcode.GetFocusedRowCellValue("Araddr1").Replace("'", ""))
                    GridViewArcode.SetRowCellValue(IArcode, "Araddr2", GridViewArcode.GetFocusedRowCellValue("Araddr2").Replace("'", ""))
                    GridViewArcode.SetRowCellValue(IArcode, "Ardocaddr1", GridViewArcode.GetFocusedRowCellValue("Ardocaddr1").Replace("'", ""))
                    GridViewArcode.SetRowCellValue(IArcode, "Ardocaddr2", GridViewArcode.GetFocusedRowCellValue("Ardocaddr2").Replace("'", ""))
                    GridViewArcode.SetRowCellValue(IArcode, "Aremail", GridViewArcode.GetFocusedRowCellValue("Aremail").Replace("'", ""))
                    GridViewArcode.SetRowCellValue(IArcode, "Arwebsite", GridViewArcode.GetFocusedRowCellValue("Arwebsite").Replace("'", ""))
                    GridViewArcode.SetRowCellValue(IArcode, "Arsex", GridViewArcode.GetFocusedRowCellValue("Arsex").Replace("'", ""))
                    GridViewArcode.SetRowCellValue(IArcode, "Arlevel", GridViewArcode.GetFocusedRowCellValue("Arlevel").Replace("'", ""))
                    GridViewArcode.SetRowCellValue(IArcode, "Arpricetype", GridViewArcode.GetFocusedRowCellValue("Arpricetype").Replace("'", ""))
                    GridViewArcode.SetRowCellValue(IArcode, "Armember", GridViewArcode.GetFocusedRowCellValue("Armember").Replace("'", ""))
                    GridViewArcode.SetRowCellValue(IArcode, "Arcomments", GridViewArcode.GetFocusedRowCellValue("Arcomments").Replace("'", ""))
                    GridViewArcode.SetRowCellValue(IArcode, "Latitude", GridViewArcode.GetFocusedRowCellValue("Latitude").Replace("'", ""))
                    GridViewArcode.SetRowCellValue(IArcode, "Longitude", GridViewArcode.GetFocusedRowCellValue("Longitude").Replace("'", ""))
                    GridViewArcode.SetRowCellValue(IArcode, "Artaxid", GridViewArcode.GetFocusedRowCellValue("Artaxid").Replace("'", ""))
                    GridViewArcode.SetRowCellValue(IArcode, "Arbranchcode", GridViewArcode.GetFocusedRowCellValue("Arbranchcode").Replace("'", ""))
                Catch ex As Exception
                End Try
                GridViewArcode.MoveNext()
                ProgressBar.Value = ProgressBar.Value + 1
            Next IArcode

            GridViewArcode.MoveFirst()
            GridViewArcontact.MoveFirst()
            For IArcontactcode As Integer = 0 To GridViewArcontact.RowCount - 1
                Try
                    ' Arcode gets the same cleaning as in GridViewArcode, so contact rows keep the
                    ' same code text as the customer rows.
                    GridViewArcontact.SetRowCellValue(IArcontactcode, "Arcode", GridViewArcontact.GetFocusedRowCellValue("Arcode").Replace("'", ""))
                    GridViewArcontact.SetRowCellValue(IArcontactcode, "Arcontacttitle", GridViewArcontact.GetFocusedRowCellValue("Arcontacttitle").Replace("'", ""))
                    GridViewArcontact.SetRowCellValue(IArcontactcode, "Arcontactname", GridViewArcontact.GetFocusedRowCellValue("Arcontactname").Replace("'", ""))
                    GridViewArcontact.SetRowCellValue(IArcontactcode, "Arcontactposition", GridViewArcontact.GetFocusedRowCellValue("Arcontactposition").Replace("'", ""))
                    GridViewArcontact.SetRowCellValue(IArcontactcode, "Arcontacttel", GridViewArcontact.GetFocusedRowCellValue("Arcontacttel").Replace("'", ""))
                    GridViewArcontact.SetRowCellValue(IArcontactcode, "Arcontactmail", GridViewArcontact.GetFocusedRowCellValue("Arcontactmail").Replace("'", ""))
                Catch ex As Exception
                End Try
                GridViewArcontact.MoveNext()
                ProgressBar.Value = ProgressBar.Value + 1
            Next

            GridViewArcontact.MoveFirst()
            GridViewArgroupcode.MoveFirst()
            For IArgroupcode As Integer = 0 To GridViewArgroupcode.RowCount - 1
                For ArgroupcodeColmn As Integer = 0 To GridViewArgroupcode.Columns.Count - 1
                    Try
                        GridViewArgroupcode.SetRowCellValue(IArgroupcode, GridViewArgroupcode.Columns(ArgroupcodeColmn).FieldName, GridViewArgroupcode.GetFocusedRowCellValue(GridViewArgroupcode.Columns(ArgroupcodeColmn).FieldName).Replace("'", ""))
                    Catch ex As Exception
                    End Try
                Next ArgroupcodeColmn
                GridViewArgroupcode.MoveNext()
                ProgressBar.Value = ProgressBar.Value + 1
            Next IArgroupcode
            GridViewArgroupcode.MoveFirst()

            GridViewArmember.MoveFirst()
            For IArmemberCode As Integer = 0 To GridViewArmember.RowCount - 1
                Try
                    ' Arcode is cleaned the same way as in the customer and contact grids, so
                    ' member rows keep the same code text.
                    GridViewArmember.SetRowCellValue(IArmemberCode, "Arcode", GridViewArmember.GetFocusedRowCellValue("Arcode").Replace("'", ""))
                    GridViewArmember.SetRowCellValue(IArmemberCode, "Keepscore", GridViewArmember.GetFocusedRowCellValue("Keepscore").Replace("'", ""))
                    GridViewArmember.SetRowCellValue(IArmemberCode, "Promotioncode", GridViewArmember.GetFocusedRowCellValue("Promotioncode").Replace("'", ""))
                    GridViewArmember.SetRowCellValue(IArmemberCode, "Promotiondes", GridViewArmember.GetFocusedRowCellValue("Promotiondes").Replace("'", ""))
                    GridViewArmember.SetRowCellValue(IArmemberCode, "Membercondition1", GridViewArmember.GetFocusedRowCellValue("Membercondition1").Replace("'", ""))
                    GridViewArmember.SetRowCellValue(IArmemberCode, "Membercondition2", GridViewArmember.GetFocusedRowCellValue("Membercondition2").Replace("'", ""))
                Catch ex As Exception
                End Try
                GridViewArmember.MoveNext()
                ProgressBar.Value = ProgressBar.Value + 1
            Next IArmemberCode
            GridViewArmember.MoveFirst()

            GridViewArphone.MoveFirst()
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
            GridViewStcodemain.MoveFirst()
            ' The same per-row rule as the suppliers applies: fields after a failing one keep
            ' their apostrophes, and the row still advances the bar.
            For IStcodemain As Integer = 0 To GridViewStcodemain.RowCount - 1
                Try
                    GridViewStcodemain.SetRowCellValue(IStcodemain, "Stcode", GridViewStcodemain.GetFocusedRowCellValue("Stcode").Replace("'", ""))
                    GridViewStcodemain.SetRowCellValue(IStcodemain, "Barcodeitem", GridViewStcodemain.GetFocusedRowCellValue("Barcodeitem").Replace("'", ""))
                    GridViewStcodemain.SetRowCellValue(IStcodemain, "Stdes", GridViewStcodemain.GetFocusedRowCellValue("Stdes").Replace("'", ""))
                    GridViewStcodemain.SetRowCellValue(IStcodemain, "Stgroupcode", GridViewStcodemain.GetFocusedRowCellValue("Stgroupcode").Replace("'", ""))
                    GridViewStcodemain.SetRowCellValue(IStcodemain, "Cuttype", GridViewStcodemain.GetFocusedRowCellValue("Cuttype").Replace("'", ""))
                    GridViewStcodemain.SetRowCellValue(IStcodemain, "Stdcost", GridViewStcodemain.GetFocusedRowCellValue("Stdcost").Replace("'", ""))
                    GridViewStcodemain.SetRowCellValue(IStcodemain, "Stcount", GridViewStcodemain.GetFocusedRowCellValue("Stcount").Replace("'", ""))
                    GridViewStcodemain.SetRowCellValue(IStcodemain, "Locationmain", GridViewStcodemain.GetFocusedRowCellValue("Locationmain").Replace("'", ""))
                    GridViewStcodemain.SetRowCellValue(IStcodemain, "Brandcode", GridViewStcodemain.GetFocusedRowCellValue("Brandcode").Replace("'", ""))
                    GridViewStcodemain.SetRowCellValue(IStcodemain, "Colorcode", GridViewStcodemain.GetFocusedRowCellValue("Colorcode").Replace("'", ""))
                    GridViewStcodemain.SetRowCellValue(IStcodemain, "Classcode", GridViewStcodemain.GetFocusedRowCellValue("Classcode").Replace("'", ""))
                    GridViewStcodemain.SetRowCellValue(IStcodemain, "Stmodel", GridViewStcodemain.GetFocusedRowCellValue("Stmodel").Replace("'", ""))
                    GridViewStcodemain.SetRowCellValue(IStcodemain, "Stsize", GridViewStcodemain.GetFocusedRowCellValue("Stsize").Replace("'", ""))
                    GridViewStcodemain.SetRowCellValue(IStcodemain, "SNtype", GridViewStcodemain.GetFocusedRowCellValue("SNtype").Replace("'", ""))
                    GridViewStcodemain.SetRowCellValue(IStcodemain, "Stminus", GridViewStcodemain.GetFocusedRowCellValue("Stminus").Replace("'", ""))
                    GridViewStcodemain.SetRowCellValue(IStcodemain, "Stcomments", GridViewStcodemain.GetFocusedRowCellValue("Stcomments").Replace("'", ""))
                Catch ex As Exception
                End Try
                GridViewStcodemain.MoveNext()
                ProgressBar.Value = ProgressBar.Value + 1
            Next IStcodemain

            GridViewStcodemain.MoveFirst()
            GridViewStgroupcode.MoveFirst()
            For IstGroupCode As Integer = 0 To GridViewStgroupcode.RowCount - 1
                For iStgroupcodeColmn As Integer = 0 To GridViewStgroupcode.Columns.Count - 1
                    Try
                        ' Cleaned column by column like the other group grids, so a bad cell here
                        ' does not stop the remaining columns of the row.
                        GridViewStgroupcode.SetRowCellValue(IstGroupCode, GridViewStgroupcode.Columns(iStgroupcodeColmn).FieldName, GridViewStgroupcode.GetFocusedRowCellValue(GridViewStgroupcode.Columns(iStgroupcodeColmn).FieldName).Replace("'", ""))
                    Catch ex As Exception
                    End Try
                Next iStgroupcodeColmn
                GridViewStgroupcode.MoveNext()
                ProgressBar.Value = ProgressBar.Value + 1
            Next IstGroupCode
            GridViewStgroupcode.MoveFirst()

            GridViewLocationcode.MoveFirst()
            For iLocationcode As Integer = 0 To GridViewLocationcode.RowCount - 1
                For iLocationcodeColmn As Integer = 0 To GridViewLocationcode.Columns.Count - 1
                    Try
                        GridViewLocationcode.SetRowCellValue(iLocationcode, GridViewLocationcode.Columns(iLocationcodeColmn).FieldName, GridViewLocationcode.GetFocusedRowCellValue(GridViewLocationcode.Columns(iLocationcodeColmn).FieldName).Replace("'", ""))
                    Catch ex As Exception
                    End Try
                Next iLocationcodeColmn
                GridViewLocationcode.MoveNext()
                ProgressBar.Value = ProgressBar.Value + 1
            Next iLocationcode
            GridViewLocationcode.MoveFirst()

        End If
        ' Leaves the bar full whatever the counts were. With no box ticked, Value and Maximum are
        ' both 0.
        ProgressBar.Value = ProgressBar.Maximum
    End Function
End Class
