Imports DevComponents.DotNetBar
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors
Imports Microsoft.Office.Interop
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class Frm_exportdata
    Inherits System.Windows.Forms.Form

    'นำเข้าข้อมูลไปที่ file excel
    Private Sub AddData()
        'ตรวจสอบการเลือกราบงาน
        If ChbAp.Checked = False And ChbAr.Checked = False And ChbSt.Checked = False Then
            ' Shown when none of the three group boxes is ticked. Nothing further happens: no
            ' confirm prompt, no file dialog, and Excel is never started on this path.
            MessageBox.Show(mSelectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Leaving here does not touch mCheckemtry, so a pending skip of the confirm prompt
            ' still applies to the next call that gets past this check.
            Exit Sub
        End If

        ' When mCheckemtry is True the confirm prompt is skipped for this call only. The flag is
        ' cleared at once, so the next call asks again.
        If mCheckemtry = True Then
            mCheckemtry = False
        Else
            ' Only an explicit No stops the export here. Yes goes on to the file dialog, and the
            ' prompt text comes from mAddMsg.
            If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                ' This exit comes before any dialog or Excel object exists, so there is nothing to
                ' close or release.
                Exit Sub
            End If
        End If

        ' A new dialog is created on every call, so FileName starts empty and a cancel cannot pick
        ' up the path chosen in an earlier export.
        Dim Save As New SaveFileDialog
        ' The filter string is the display text and the pattern, separated by a bar. The dialog
        ' therefore lists one file type and shows only .xlsx files in the folder view.
        Save.Filter = "Excel Workbook|*.xlsx"
        ' Title only sets the caption of the dialog window and has no effect on the path that is
        ' returned.
        Save.Title = "Save as Excel"
        ' The dialog result is not read. A cancel leaves FileName empty, and the check below then
        ' skips the whole export.
        Save.ShowDialog()

        ' Everything from creating Excel to saving runs only when a path was chosen.
        If Save.FileName <> "" Then
            ' path holds the full file name returned by the dialog, folder and extension included,
            ' and it is read only by SaveAs near the end.
            Dim path As String = ""
            path = Save.FileName

            ' Declared outside the Try and set to Nothing so the Catch can tell whether Excel was
            ' started. A failure before New Excel.Application leaves it Nothing, and then no Excel
            ' cleanup runs.
            Dim ObjExcel As Excel.Application = Nothing
            Try
                ' The wait cursor stays on for building, filling and saving the whole workbook.
                ' Both the success path and the Catch put the arrow back.
                Me.Cursor = Cursors.WaitCursor
                ' A new Excel instance is started for every export, so Excel must be installed on
                ' the machine. It is closed by Quit on the success path.
                ObjExcel = New Excel.Application
                ' ObjBook is the one workbook this export builds. On the success path it is saved,
                ' closed and released at the end.
                Dim ObjBook As Excel.Workbook
                ' mCol is the 0-based grid column index used while writing captions. It is set
                ' back to 0 before each sheet's caption loop, so one sheet's count never carries
                ' into the next.
                Dim mCol As Integer
                ' mSheetNum is read only once, by SheetsInNewWorkbook. The sheet lookups below use
                ' literal indexes, so a change to this count must be matched there by hand.
                Dim mSheetNum As Integer = 13

                ' SheetsInNewWorkbook must be set before Workbooks.Add, because it only affects
                ' books created after it is set. The new book then has exactly 13 sheets, so
                ' Worksheets(1) to Worksheets(13) below all exist. Adding a list means raising
                ' this count and adding its index.
                ObjExcel.SheetsInNewWorkbook = mSheetNum
                ' Sheets 1 to 4 hold products, 5 to 9 customers and 10 to 13 suppliers. The
                ' captions and colours below are written to all 13 sheets whatever boxes are
                ' ticked. An unticked group gives sheets with only the two header rows.
                ObjBook = ObjExcel.Workbooks.Add

                'เพิ่มชิท
                'ข้อมูลสินค้า
                Dim Stcodemain As Excel.Worksheet = ObjBook.Worksheets(1)
                ' Worksheets is 1-based in Excel, so index 2 is the second sheet. Each sheet keeps
                ' Excel's default name until its Name is set further down.
                Dim Stcodecount As Excel.Worksheet = ObjBook.Worksheets(2)
                Dim Stgroupcode As Excel.Worksheet = ObjBook.Worksheets(3)
                Dim Locationcode As Excel.Worksheet = ObjBook.Worksheets(4)
                'ข้อมูลลูกค้า
                Dim Arcode As Excel.Worksheet = ObjBook.Worksheets(5)
                ' The customer sheets fill indexes 5 to 9: the main customer sheet, then contact,
                ' group, member and phone. The tab order in the saved book follows these indexes.
                Dim Arcontact As Excel.Worksheet = ObjBook.Worksheets(6)
                Dim Argroupcode As Excel.Worksheet = ObjBook.Worksheets(7)
                Dim Armember As Excel.Worksheet = ObjBook.Worksheets(8)
                Dim Arphone As Excel.Worksheet = ObjBook.Worksheets(9)
                'ข้อมูลผู้จำหน่าย
                Dim Apcode As Excel.Worksheet = ObjBook.Worksheets(10)
                ' The supplier sheets at 10 to 13 follow the customer order but have no member
                ' sheet.
                Dim Apcontact As Excel.Worksheet = ObjBook.Worksheets(11)
                Dim Apgroupcode As Excel.Worksheet = ObjBook.Worksheets(12)
                ' Every Worksheet variable is kept until the end, so each one can be released
                ' through FinalReleaseComObject after Quit.
                Dim Apphone As Excel.Worksheet = ObjBook.Worksheets(13)

                'Stcodemain-------------------------------------------------------------------------

                'ข้อมูลสินค้า

                mCol = 0
                ' Sheet names must be unique within a workbook and at most 31 characters long.
                ' Each of the 13 names set in this method is distinct and short enough.
                Stcodemain.Name = "Stcodemain"
                Stcodemain.Tab.Color = Color.Red

                'cell1
                mCol = 0
                ' Runs once per grid column, so the number of caption cells equals
                ' GridViewStcodemain.Columns.Count. A grid column past 23 still gets a caption and
                ' the optional colours, but its width stays at the default.
                For i As Integer = 1 To GridViewStcodemain.Columns.Count
                    ' mCol runs one behind i, so mCol = i - 1 is the 0-based grid column index
                    ' while i is the 1-based Excel column. For i = 1, column A gets the caption of
                    ' grid column 0.
                    Stcodemain.Cells(1, i) = GridViewStcodemain.Columns(mCol).Caption

                    ' Red caption over a light coral description marks a required field. Silver
                    ' over light grey marks an optional one. The numbers are 1-based sheet
                    ' columns, so 1 is the product code and 23 the tax flag.
                    If i = 1 Or i = 3 Or i = 4 Or i = 7 Or i = 8 Or i = 10 Or i = 11 Or i = 18 Or i = 20 Or i = 23 Then
                        Stcodemain.Cells(1, i).Interior.Color = Color.Red
                        Stcodemain.Cells(2, i).Interior.Color = Color.LightCoral
                    Else
                        Stcodemain.Cells(1, i).Interior.Color = Color.Silver
                        Stcodemain.Cells(2, i).Interior.Color = Color.LightGray
                    End If

                    ' Widths are in Excel character units. A column not named in any branch keeps
                    ' the sheet's default width.
                    If i = 1 Or i = 2 Or i = 4 Or i = 9 Or i = 22 Then
                        Stcodemain.Columns(i).ColumnWidth = 15
                    ElseIf i = 3 Or i = 8 Then
                        Stcodemain.Columns(i).ColumnWidth = 53
                    ElseIf i = 5 Or i = 6 Or i = 7 Or i = 10 Or i = 11 Or i = 12 Or i = 13 Then
                        Stcodemain.Columns(i).ColumnWidth = 13
                    ElseIf i = 18 Or i = 20 Or i = 23 Then
                        Stcodemain.Columns(i).ColumnWidth = 26
                    ElseIf i = 14 Or i = 15 Or i = 16 Or i = 17 Or i = 19 Or i = 21 Then
                        Stcodemain.Columns(i).ColumnWidth = 13
                    End If
                    ' After this step mCol equals i, which is i - 1 for the next pass, so the grid
                    ' index stays one behind the sheet column.
                    mCol = mCol + 1
                Next

                ' The unit sheet takes its captions from its own grid, GridViewStcodecount, with
                ' the same one-behind indexing.
                Stcodecount.Name = "Stcodecount"
                Stcodecount.Tab.Color = Color.Red

                'cell1
                mCol = 0
                For i As Integer = 1 To GridViewStcodecount.Columns.Count
                    ' Captions follow the order of the grid's Columns collection. Changing a grid
                    ' column's caption changes the sheet header with no other code change.
                    Stcodecount.Cells(1, i) = GridViewStcodecount.Columns(mCol).Caption

                    ' Of the unit sheet, columns 1 to 4 and 10 are marked required.
                    If i = 1 Or i = 2 Or i = 3 Or i = 4 Or i = 10 Then
                        ' The required set here is columns 1 to 4 plus 10. Column 7, for example,
                        ' falls to the Else branch and gets silver over light grey.
                        Stcodecount.Cells(1, i).Interior.Color = Color.Red
                        Stcodecount.Cells(2, i).Interior.Color = Color.LightCoral
                    Else
                        Stcodecount.Cells(1, i).Interior.Color = Color.Silver
                        Stcodecount.Cells(2, i).Interior.Color = Color.LightGray
                    End If

                    ' Columns 2 and 4 are the wider ones. Any unit column past 10 keeps the
                    ' default width.
                    If i = 2 Or i = 4 Then
                        Stcodecount.Columns(i).ColumnWidth = 22
                    ElseIf i = 1 Or i = 3 Or i = 5 Or i = 6 Or i = 7 Or i = 8 Or i = 9 Or i = 10 Then
                        Stcodecount.Columns(i).ColumnWidth = 15
                    End If

                    ' The same bookkeeping as on the product sheet: mCol catches up with i at the
                    ' end of each pass.
                    mCol = mCol + 1
                Next

                'Stgroupcode------------------------------------------------------------------
                Stgroupcode.Name = "Stgroupcode"
                Stgroupcode.Tab.Color = Color.Red

                'cell1
                mCol = 0
                ' Only two branches set widths, so a third column in the group grid would still
                ' get a red caption but keep the default width.
                For i As Integer = 1 To GridViewStgroupcode.Columns.Count
                    Stgroupcode.Cells(1, i) = GridViewStgroupcode.Columns(mCol).Caption
                    ' Both columns of a group sheet are required, so every caption is red with no
                    ' optional branch.
                    Stgroupcode.Cells(1, i).Interior.Color = Color.Red
                    Stgroupcode.Cells(2, i).Interior.Color = Color.LightCoral

                    If i = 1 Then
                        Stgroupcode.Columns(i).ColumnWidth = 15
                    ElseIf i = 2 Then
                        Stgroupcode.Columns(i).ColumnWidth = 25
                    End If
                    mCol = mCol + 1
                Next

                'Locationcode------------------------------------------------------------------------
                Locationcode.Name = "Locationcode"
                Locationcode.Tab.Color = Color.Red

                'cell1
                mCol = 0
                ' The warehouse caption loop also reads captions through mCol, which was reset
                ' just above.
                For i As Integer = 1 To GridViewLocationcode.Columns.Count
                    Locationcode.Cells(1, i) = GridViewLocationcode.Columns(mCol).Caption
                    ' Warehouse sheets follow the group sheet layout, with code and description
                    ' both required.
                    Locationcode.Cells(1, i).Interior.Color = Color.Red
                    Locationcode.Cells(2, i).Interior.Color = Color.LightCoral

                    If i = 1 Then
                        Locationcode.Columns(i).ColumnWidth = 15
                    ElseIf i = 2 Then
                        Locationcode.Columns(i).ColumnWidth = 25
                    End If

                    mCol = mCol + 1
                Next



                'เพิ่มลูกค้า---------------------------------------------------------------------------------
                'Arcode---------------------------------------------------------------------------
                Arcode.Name = "Arcode"
                ' Customer sheets get yellow tabs, product sheets red and supplier sheets green,
                ' so each group reads as one block.
                Arcode.Tab.Color = Color.Yellow

                'cell1
                mCol = 0
                ' Arcode is the widest customer sheet. Its caption loop covers every grid column
                ' and colours only columns 1 and 5 as required.
                For i As Integer = 1 To GridViewArcode.Columns.Count
                    Arcode.Cells(1, i) = GridViewArcode.Columns(mCol).Caption

                    ' Customer code (column 1) and customer group code (column 5) are the required
                    ' fields.
                    If i = 1 Or i = 5 Then
                        Arcode.Cells(1, i).Interior.Color = Color.Red
                        Arcode.Cells(2, i).Interior.Color = Color.LightCoral
                    Else
                        Arcode.Cells(1, i).Interior.Color = Color.Silver
                        Arcode.Cells(2, i).Interior.Color = Color.LightGray
                    End If

                    ' The column numbers here are not in order. Each branch is a set of columns,
                    ' not a range.
                    If i = 1 Or i = 2 Or i = 14 Or i = 4 Or i = 15 Or i = 12 Or i = 18 Or i = 21 Or i = 22 Or i = 13 Or i = 17 Then
                        Arcode.Columns(i).ColumnWidth = 10
                    ElseIf i = 3 Then
                        Arcode.Columns(i).ColumnWidth = 20
                    ElseIf i = 5 Or i = 19 Or i = 20 Then
                        Arcode.Columns(i).ColumnWidth = 11
                    ElseIf i = 6 Or i = 7 Or i = 8 Or i = 9 Then
                        Arcode.Columns(i).ColumnWidth = 25
                    ElseIf i = 10 Or i = 11 Then
                        Arcode.Columns(i).ColumnWidth = 15
                    ElseIf i = 16 Or i = 23 Or i = 24 Then
                        ' Column 20 falls in the width-11 branch together with 5 and 19. Its
                        ' description and data cells are left blank further down.
                        Arcode.Columns(i).ColumnWidth = 13
                    End If
                    mCol = mCol + 1
                Next
                'Arcontact------------------------------------------------------------------------
                Arcontact.Name = "Arcontact"
                Arcontact.Tab.Color = Color.Yellow

                'cell1
                mCol = 0
                ' Seven contact columns are sized below. A contact grid with more columns would
                ' leave the extra ones at the default width.
                For i As Integer = 1 To GridViewArcontact.Columns.Count
                    Arcontact.Cells(1, i) = GridViewArcontact.Columns(mCol).Caption

                    ' On contact, member and phone sheets only column 1, the customer code linking
                    ' the row back to Arcode, is required.
                    If i = 1 Then
                        Arcontact.Cells(1, i).Interior.Color = Color.Red
                        Arcontact.Cells(2, i).Interior.Color = Color.LightCoral
                    Else
                        Arcontact.Cells(1, i).Interior.Color = Color.Silver
                        Arcontact.Cells(2, i).Interior.Color = Color.LightGray
                    End If

                    If i = 1 Or i = 4 Or i = 5 Or i = 7 Then
                        Arcontact.Columns(i).ColumnWidth = 16
                    ElseIf i = 2 Or i = 6 Then
                        Arcontact.Columns(i).ColumnWidth = 12
                    ElseIf i = 3 Then
                        Arcontact.Columns(i).ColumnWidth = 20
                    End If
                    mCol = mCol + 1
                Next
                'Argroupcode----------------------------------------------------------------------
                Argroupcode.Name = "Argroupcode"
                Argroupcode.Tab.Color = Color.Yellow

                'cell1
                mCol = 0
                ' The customer group sheet follows the product group layout: two required columns
                ' at widths 15 and 25.
                For i As Integer = 1 To GridViewArgroupcode.Columns.Count
                    Argroupcode.Cells(1, i) = GridViewArgroupcode.Columns(mCol).Caption
                    Argroupcode.Cells(1, i).Interior.Color = Color.Red
                    Argroupcode.Cells(2, i).Interior.Color = Color.LightCoral

                    If i = 1 Then
                        Argroupcode.Columns(i).ColumnWidth = 15
                    ElseIf i = 2 Then
                        Argroupcode.Columns(i).ColumnWidth = 25
                    End If
                    mCol = mCol + 1
                Next
                'Armember-------------------------------------------------------------------------
                Armember.Name = "Armember"
                Armember.Tab.Color = Color.Yellow

                'cell1
                mCol = 0
                ' On the member sheet, columns 1 to 10 are sized. The data loop below writes ten
                ' fields, so every written column has a set width.
                For i As Integer = 1 To GridViewArmember.Columns.Count
                    Armember.Cells(1, i) = GridViewArmember.Columns(mCol).Caption

                    If i = 1 Then
                        Armember.Cells(1, i).Interior.Color = Color.Red
                        Armember.Cells(2, i).Interior.Color = Color.LightCoral
                    Else
                        Armember.Cells(1, i).Interior.Color = Color.Silver
                        Armember.Cells(2, i).Interior.Color = Color.LightGray
                    End If

                    If i = 1 Or i = 4 Then
                        Armember.Columns(i).ColumnWidth = 10
                    ElseIf i = 2 Or i = 9 Or i = 10 Then
                        Armember.Columns(i).ColumnWidth = 17
                    ElseIf i = 3 Or i = 7 Or i = 8 Then
                        Armember.Columns(i).ColumnWidth = 14
                    ElseIf i = 5 Or i = 6 Then
                        Armember.Columns(i).ColumnWidth = 12
                    End If
                    mCol = mCol + 1
                Next
                'Arphone--------------------------------------------------------------------------
                Arphone.Name = "Arphone"
                Arphone.Tab.Color = Color.Yellow

                'cell1
                mCol = 0
                ' Four phone columns are sized, matching the four fields written in the phone data
                ' loop.
                For i As Integer = 1 To GridViewArphone.Columns.Count
                    Arphone.Cells(1, i) = GridViewArphone.Columns(mCol).Caption

                    If i = 1 Then
                        Arphone.Cells(1, i).Interior.Color = Color.Red
                        Arphone.Cells(2, i).Interior.Color = Color.LightCoral
                    Else
                        Arphone.Cells(1, i).Interior.Color = Color.Silver
                        Arphone.Cells(2, i).Interior.Color = Color.LightGray
                    End If

                    If i = 1 Then
                        Arphone.Columns(i).ColumnWidth = 10
                    ElseIf i = 2 Or i = 3 Or i = 4 Then
                        Arphone.Columns(i).ColumnWidth = 15
                    End If
                    mCol = mCol + 1
                Next

                'จบเพิ่มลูกค้า------------------------------

                'เพิ่มผู้จำหน่าย------------------------------------------

                'Apcode---------------------------------------------------------------------------
                Apcode.Name = "Apcode"
                Apcode.Tab.Color = Color.Green

                'cell1
                mCol = 0
                ' Supplier captions follow the customer pattern. The width branches below cover
                ' every column from 1 to 22, matching the 22 description cells written later.
                For i As Integer = 1 To GridViewApcode.Columns.Count
                    Apcode.Cells(1, i) = GridViewApcode.Columns(mCol).Caption

                    ' Supplier code (column 1) and supplier group code (column 5) are required,
                    ' the same as on the customer sheet.
                    If i = 1 Or i = 5 Then
                        Apcode.Cells(1, i).Interior.Color = Color.Red
                        Apcode.Cells(2, i).Interior.Color = Color.LightCoral
                    Else
                        Apcode.Cells(1, i).Interior.Color = Color.Silver
                        Apcode.Cells(2, i).Interior.Color = Color.LightGray
                    End If

                    If i = 1 Or i = 14 Or i = 2 Or i = 13 Or i = 18 Or i = 19 Or i = 20 Then
                        Apcode.Columns(i).ColumnWidth = 10
                    ElseIf i = 3 Then
                        Apcode.Columns(i).ColumnWidth = 17
                    ElseIf i = 4 Or i = 5 Or i = 12 Or i = 16 Then
                        Apcode.Columns(i).ColumnWidth = 11
                    ElseIf i = 6 Or i = 8 Then
                        Apcode.Columns(i).ColumnWidth = 35
                    ElseIf i = 7 Or i = 9 Then
                        Apcode.Columns(i).ColumnWidth = 22
                    ElseIf i = 10 Or i = 11 Then
                        Apcode.Columns(i).ColumnWidth = 16
                    ElseIf i = 15 Then
                        Apcode.Columns(i).ColumnWidth = 14
                    ElseIf i = 17 Then
                        Apcode.Columns(i).ColumnWidth = 12
                    ElseIf i = 21 Then
                        Apcode.Columns(i).ColumnWidth = 12
                    ElseIf i = 22 Then
                        Apcode.Columns(i).ColumnWidth = 13
                    End If

                    mCol = mCol + 1
                Next
                'Apcontact------------------------------------------------------------------------
                Apcontact.Name = "Apcontact"
                Apcontact.Tab.Color = Color.Green

                'cell1
                mCol = 0
                ' Supplier contact columns 1 to 7 each get their own width, and their field order
                ' matches the customer contact sheet.
                For i As Integer = 1 To GridViewApcontact.Columns.Count
                    Apcontact.Cells(1, i) = GridViewApcontact.Columns(mCol).Caption

                    If i = 1 Then
                        Apcontact.Cells(1, i).Interior.Color = Color.Red
                        Apcontact.Cells(2, i).Interior.Color = Color.LightCoral
                    Else
                        Apcontact.Cells(1, i).Interior.Color = Color.Silver
                        Apcontact.Cells(2, i).Interior.Color = Color.LightGray
                    End If

                    If i = 1 Then
                        Apcontact.Columns(i).ColumnWidth = 10
                    ElseIf i = 2 Then
                        Apcontact.Columns(i).ColumnWidth = 13
                    ElseIf i = 3 Or i = 4 Then
                        Apcontact.Columns(i).ColumnWidth = 17
                    ElseIf i = 5 Then
                        Apcontact.Columns(i).ColumnWidth = 16
                    ElseIf i = 6 Then
                        Apcontact.Columns(i).ColumnWidth = 18
                    ElseIf i = 7 Then
                        Apcontact.Columns(i).ColumnWidth = 23
                    End If
                    mCol = mCol + 1
                Next
                'Apgroupcode----------------------------------------------------------------------
                Apgroupcode.Name = "Apgroupcode"
                Apgroupcode.Tab.Color = Color.Green

                'cell1
                mCol = 0
                ' Supplier groups use the same two required columns as the product and customer
                ' group sheets.
                For i As Integer = 1 To GridViewApgroupcode.Columns.Count
                    Apgroupcode.Cells(1, i) = GridViewApgroupcode.Columns(mCol).Caption
                    Apgroupcode.Cells(1, i).Interior.Color = Color.Red
                    Apgroupcode.Cells(2, i).Interior.Color = Color.LightCoral

                    If i = 1 Then
                        Apgroupcode.Columns(i).ColumnWidth = 15
                    ElseIf i = 2 Then
                        Apgroupcode.Columns(i).ColumnWidth = 25
                    End If
                    mCol = mCol + 1
                Next
                'Apphone--------------------------------------------------------------------------
                Apphone.Name = "Apphone"
                Apphone.Tab.Color = Color.Green

                'cell1
                mCol = 0
                ' On the supplier phone sheet, as on the customer one, only the supplier code
                ' column is marked required.
                For i As Integer = 1 To GridViewApphone.Columns.Count
                    Apphone.Cells(1, i) = GridViewApphone.Columns(mCol).Caption

                    If i = 1 Then
                        Apphone.Cells(1, i).Interior.Color = Color.Red
                        Apphone.Cells(2, i).Interior.Color = Color.LightCoral
                    Else
                        Apphone.Cells(1, i).Interior.Color = Color.Silver
                        Apphone.Cells(2, i).Interior.Color = Color.LightGray
                    End If

                    If i = 1 Then
                        Apphone.Columns(i).ColumnWidth = 10
                    ElseIf i = 2 Or i = 3 Or i = 4 Then
                        Apphone.Columns(i).ColumnWidth = 15
                    End If
                    mCol = mCol + 1
                Next
                '-----------------------------------------------------------------------

                Dim vCountselect As Integer = 0
                ' The progress maximum is the total row count of every list that will actually be
                ' written, so it counts only ticked groups. Ticking products with 100, 20, 5 and 3
                ' rows gives a maximum of 128.
                If ChbAp.Checked = True Then
                    ' Supplier lists add four row counts. With 10 suppliers, 4 contacts, 2 groups
                    ' and 6 phones, this adds 22.
                    vCountselect += GridViewApcode.RowCount + GridViewApcontact.RowCount + GridViewApgroupcode.RowCount + GridViewApphone.RowCount
                End If

                If ChbAr.Checked = True Then
                    ' Customer lists add five counts, one for each sheet filled below, member
                    ' sheet included.
                    vCountselect += GridViewArcode.RowCount + GridViewArcontact.RowCount + GridViewArgroupcode.RowCount + GridViewArmember.RowCount + GridViewArphone.RowCount
                End If

                If ChbSt.Checked = True Then
                    ' Products are summed last but written first. The order of the sums does not
                    ' matter because only the total is used.
                    vCountselect += GridViewStcodemain.RowCount + GridViewStcodecount.RowCount + GridViewStgroupcode.RowCount + GridViewLocationcode.RowCount
                End If

                ' Value starts at Minimum and rises by one per exported row. It reaches Maximum
                ' exactly when the last ticked list is done. With no rows in any ticked list,
                ' Maximum stays 0.
                With ProgressBar
                    ' Minimum and Maximum must not cross. With a total of 0 both are 0, and the
                    ' bar stays empty until the last step sets Value to Maximum.
                    .Minimum = 0
                    .Maximum = vCountselect
                    ' Setting Value back matters on a second export, where the bar would otherwise
                    ' still show the previous run's full value.
                    .Value = .Minimum
                End With

                ' Descriptions and data are written only for ticked groups. The captions and
                ' colours above are already on every sheet.
                If ChbSt.Checked = True Then
                    'Stcodemain
                    Stcodemain.Cells(2, 1) = "รหัสสินค้า"
                    ' Row 2 describes each field in the same order as the data branches below. A
                    ' change to one must be matched in the other.
                    Stcodemain.Cells(2, 2) = "รหัสบาร์โค้ด"
                    ' Descriptions go into row 2 as plain text with no prefix. They sit over the
                    ' fill colours set earlier, so required columns show light coral behind them.
                    Stcodemain.Cells(2, 3) = "รายละเอียดสินค้า"
                    Stcodemain.Cells(2, 4) = "รหัสกลุ่มสินค้า"
                    Stcodemain.Cells(2, 5) = "จำนวนต่ำสุด"
                    Stcodemain.Cells(2, 6) = "จำนวนสูงสุด"
                    Stcodemain.Cells(2, 7) = "ชนิดการตัดสต๊อก"
                    ' The column 8 description lists the numeric codes the cost type column takes.
                    Stcodemain.Cells(2, 8) = "ชนิดต้นทุน 1=ต้นทุนมาตรฐาน 2=ต้นทุนเฉลี่ย 3=ไม่ติดต้นทุน"
                    Stcodemain.Cells(2, 9) = "ราคาต้นทุน(ในกรณีที่เป็นต้นทุนมาตรฐาน)"
                    Stcodemain.Cells(2, 10) = "หน่วยนับสินค้า"
                    Stcodemain.Cells(2, 11) = "รหัสคลังหลัก"
                    Stcodemain.Cells(2, 12) = "วันหมดอายุ"
                    Stcodemain.Cells(2, 13) = "รหัสยี่ห้อสินค้า"
                    Stcodemain.Cells(2, 14) = "รหัสสี"
                    Stcodemain.Cells(2, 15) = "รหัสรุ่น"
                    Stcodemain.Cells(2, 16) = "แบบสินค้า"
                    Stcodemain.Cells(2, 17) = "ขนาดสินค้า"
                    ' The descriptions for columns 18, 20 and 23 end with a Y/N hint, showing the
                    ' flag letters those columns accept. All three are also marked required.
                    Stcodemain.Cells(2, 18) = "ชนิดสินค้า (มี S/N=Y ไม่มี=N)"
                    ' Column 19 gets a description but no data, because index 18 in the data loop
                    ' writes nothing.
                    Stcodemain.Cells(2, 19) = "ที่เก็บรูปภาพ"
                    Stcodemain.Cells(2, 20) = "ยอมให้สินค้าติดลบหรือไม่(Y/N)"
                    Stcodemain.Cells(2, 21) = "หมายเหตุ"
                    Stcodemain.Cells(2, 22) = "วันเริ่มต้น"
                    Stcodemain.Cells(2, 23) = "สินค้ามีภาษีหรือไม่(Y/N)"

                    'Stcodemain
                    GridViewStcodemain.MoveFirst()
                    ' Cell values come from GetFocusedRowCellValue, so the grid's focused row, not
                    ' Rrecord, decides which record is read. MoveFirst just above and MoveNext at
                    ' the end of each pass keep the two in step. Rrecord only picks the sheet row.
                    ' Without the MoveNext, every sheet row would repeat the first record.
                    For Rrecord As Integer = 0 To GridViewStcodemain.RowCount - 1
                        ' The inner loop runs over every grid column for each record, and the If
                        ' chain below picks the field by index.
                        For Rcolumns As Integer = 0 To GridViewStcodemain.Columns.Count - 1
                            ' Each Rcolumns index is tied to a fixed field name, not to the grid
                            ' column at that position, while row 1 captions follow the grid's own
                            ' column order. If the grid columns are reordered, added or removed,
                            ' captions and data drift apart. Any index past the listed branches
                            ' writes nothing.
                            If Rcolumns = 0 Then
                                ' Data starts at sheet row 3 because row 1 holds the captions and
                                ' row 2 the field descriptions. Grid row 0 goes to sheet row 3 and
                                ' grid row 4 to row 7. Sheet columns are 1-based, so Rcolumns 0
                                ' lands in column A.
                                Stcodemain.Cells(Rrecord + 3, Rcolumns + 1) = "'" & GridViewStcodemain.GetFocusedRowCellValue("Stcode")
                            ElseIf Rcolumns = 1 Then
                                ' The barcode is stored as text for the same reason as the unit
                                ' barcode.
                                Stcodemain.Cells(Rrecord + 3, Rcolumns + 1) = "'" & GridViewStcodemain.GetFocusedRowCellValue("Stbarcode")
                            ElseIf Rcolumns = 2 Then
                                ' The description is written without the text prefix, so Excel
                                ' stores it with the type of the value that comes from the grid.
                                Stcodemain.Cells(Rrecord + 3, Rcolumns + 1) = GridViewStcodemain.GetFocusedRowCellValue("Stdes")
                            ElseIf Rcolumns = 3 Then
                                ' The group code is prefixed so a code made only of digits stays
                                ' text and matches the Stgroupcode sheet, which prefixes the same
                                ' code.
                                Stcodemain.Cells(Rrecord + 3, Rcolumns + 1) = "'" & GridViewStcodemain.GetFocusedRowCellValue("Stgroupcode")
                            ElseIf Rcolumns = 4 Then
                                ' Minquan and Maxquan go in without a prefix, so numeric values
                                ' stay numbers in the cells.
                                Stcodemain.Cells(Rrecord + 3, Rcolumns + 1) = GridViewStcodemain.GetFocusedRowCellValue("Minquan")
                            ElseIf Rcolumns = 5 Then
                                Stcodemain.Cells(Rrecord + 3, Rcolumns + 1) = GridViewStcodemain.GetFocusedRowCellValue("Maxquan")
                            ElseIf Rcolumns = 6 Then
                                Stcodemain.Cells(Rrecord + 3, Rcolumns + 1) = GridViewStcodemain.GetFocusedRowCellValue("Cuttype")
                            ElseIf Rcolumns = 7 Then
                                ' Costtype is written raw. Its allowed codes are listed in the row
                                ' 2 description of column 8.
                                Stcodemain.Cells(Rrecord + 3, Rcolumns + 1) = GridViewStcodemain.GetFocusedRowCellValue("Costtype")
                            ElseIf Rcolumns = 8 Then
                                ' Stdcost, like the other unprefixed values, gets no number format
                                ' of its own, so the cell uses Excel's default format.
                                Stcodemain.Cells(Rrecord + 3, Rcolumns + 1) = GridViewStcodemain.GetFocusedRowCellValue("Stdcost")
                            ElseIf Rcolumns = 9 Then
                                Stcodemain.Cells(Rrecord + 3, Rcolumns + 1) = GridViewStcodemain.GetFocusedRowCellValue("Stcount")
                            ElseIf Rcolumns = 10 Then
                                ' The main warehouse code is prefixed like the code on the
                                ' Locationcode sheet, so both sheets hold the same text value.
                                Stcodemain.Cells(Rrecord + 3, Rcolumns + 1) = "'" & GridViewStcodemain.GetFocusedRowCellValue("Locationmain")
                            ElseIf Rcolumns = 11 Then
                                ' Expdate goes in without a prefix, unlike the customer birthday,
                                ' so Excel gets whatever type the grid returns rather than forced
                                ' text.
                                Stcodemain.Cells(Rrecord + 3, Rcolumns + 1) = GridViewStcodemain.GetFocusedRowCellValue("Expdate")
                            ElseIf Rcolumns = 12 Then
                                ' Brand, colour, class, model and size codes are written raw, so a
                                ' code made only of digits is taken as a number by Excel.
                                Stcodemain.Cells(Rrecord + 3, Rcolumns + 1) = GridViewStcodemain.GetFocusedRowCellValue("Brandcode")
                            ElseIf Rcolumns = 13 Then
                                Stcodemain.Cells(Rrecord + 3, Rcolumns + 1) = GridViewStcodemain.GetFocusedRowCellValue("Colorcode")
                            ElseIf Rcolumns = 14 Then
                                Stcodemain.Cells(Rrecord + 3, Rcolumns + 1) = GridViewStcodemain.GetFocusedRowCellValue("Classcode")
                            ElseIf Rcolumns = 15 Then
                                Stcodemain.Cells(Rrecord + 3, Rcolumns + 1) = GridViewStcodemain.GetFocusedRowCellValue("Stmodel")
                            ElseIf Rcolumns = 16 Then
                                Stcodemain.Cells(Rrecord + 3, Rcolumns + 1) = GridViewStcodemain.GetFocusedRowCellValue("Stsize")
                            ElseIf Rcolumns = 17 Then
                                ' SNtype fills column 18, whose description gives the Y/N choice.
                                Stcodemain.Cells(Rrecord + 3, Rcolumns + 1) = GridViewStcodemain.GetFocusedRowCellValue("SNtype")
                            ElseIf Rcolumns = 18 Then
                            ElseIf Rcolumns = 19 Then
                                ' Index 18 has no statement, so sheet column 19 is blank on every
                                ' data row while its caption and description are still written.
                                ' Index 19 fills column 20.
                                Stcodemain.Cells(Rrecord + 3, Rcolumns + 1) = GridViewStcodemain.GetFocusedRowCellValue("Stminus")
                            ElseIf Rcolumns = 20 Then
                                ' Comments go to column 21 and Stdayprocess to column 22, both
                                ' unprefixed.
                                Stcodemain.Cells(Rrecord + 3, Rcolumns + 1) = GridViewStcodemain.GetFocusedRowCellValue("Stcomments")
                            ElseIf Rcolumns = 21 Then
                                Stcodemain.Cells(Rrecord + 3, Rcolumns + 1) = GridViewStcodemain.GetFocusedRowCellValue("Stdayprocess")
                            ElseIf Rcolumns = 22 Then
                                ' Vatcalc at index 22, column 23, is the last product field. Any
                                ' grid column past it gets a caption but no data.
                                Stcodemain.Cells(Rrecord + 3, Rcolumns + 1) = GridViewStcodemain.GetFocusedRowCellValue("Vatcalc")
                            End If
                        Next
                        ' One step per record, not per cell, to match the row counts summed into
                        ' the maximum.
                        ProgressBar.Value += 1
                        GridViewStcodemain.MoveNext()
                    Next
                    ' Focus goes back to the first row so the grid is left where the loop began. A
                    ' later export then starts from MoveFirst again, not from a row past the end.
                    GridViewStcodemain.MoveFirst()

                    'Stcodecount
                    Stcodecount.Cells(2, 1) = "รหัสสินค้า"
                    ' Ten unit descriptions, one for each field the loop below writes.
                    Stcodecount.Cells(2, 2) = "หมายเลขหน่วยนับของสินค้า"
                    Stcodecount.Cells(2, 3) = "หน่วยนับ"
                    Stcodecount.Cells(2, 4) = "จำนวนที่ตัดสต๊อก"
                    ' Five price columns, PriceA to PriceE, fill sheet columns 5 to 9.
                    Stcodecount.Cells(2, 5) = "ราคาที่ 1"
                    Stcodecount.Cells(2, 6) = "ราคาที่ 2"
                    Stcodecount.Cells(2, 7) = "ราคาที่ 3"
                    Stcodecount.Cells(2, 8) = "ราคาที่ 4"
                    Stcodecount.Cells(2, 9) = "ราคาที่ 5"
                    Stcodecount.Cells(2, 10) = "รหัสบาร์โค้ดสินค้า"

                    ' Focus goes back to the first unit row before reading. The earlier product
                    ' walk moved a different grid, so this grid's focus is set on its own.
                    GridViewStcodecount.MoveFirst()
                    ' Same focused-row walk as the product sheet. The focused row is read, then
                    ' MoveNext advances it.
                    For Rrecord As Integer = 0 To GridViewStcodecount.RowCount - 1
                        For Rcolumns As Integer = 0 To GridViewStcodecount.Columns.Count - 1
                            If Rcolumns = 0 Then
                                ' Product code is text-prefixed on both product sheets, so units
                                ' on this sheet match their product by the same text value.
                                Stcodecount.Cells(Rrecord + 3, Rcolumns + 1) = "'" & GridViewStcodecount.GetFocusedRowCellValue("Stcode")
                            ElseIf Rcolumns = 1 Then
                                ' Stitem, Usecount and Stcut are written raw, so numeric unit
                                ' values stay numbers.
                                Stcodecount.Cells(Rrecord + 3, Rcolumns + 1) = GridViewStcodecount.GetFocusedRowCellValue("Stitem")
                            ElseIf Rcolumns = 2 Then
                                Stcodecount.Cells(Rrecord + 3, Rcolumns + 1) = GridViewStcodecount.GetFocusedRowCellValue("Usecount")
                            ElseIf Rcolumns = 3 Then
                                Stcodecount.Cells(Rrecord + 3, Rcolumns + 1) = GridViewStcodecount.GetFocusedRowCellValue("Stcut")
                            ElseIf Rcolumns = 4 Then
                                ' Prices are unprefixed, so they arrive as the grid's values and
                                ' can be summed in Excel.
                                Stcodecount.Cells(Rrecord + 3, Rcolumns + 1) = GridViewStcodecount.GetFocusedRowCellValue("PriceA")
                            ElseIf Rcolumns = 5 Then
                                Stcodecount.Cells(Rrecord + 3, Rcolumns + 1) = GridViewStcodecount.GetFocusedRowCellValue("PriceB")
                            ElseIf Rcolumns = 6 Then
                                Stcodecount.Cells(Rrecord + 3, Rcolumns + 1) = GridViewStcodecount.GetFocusedRowCellValue("PriceC")
                            ElseIf Rcolumns = 7 Then
                                Stcodecount.Cells(Rrecord + 3, Rcolumns + 1) = GridViewStcodecount.GetFocusedRowCellValue("PriceD")
                            ElseIf Rcolumns = 8 Then
                                Stcodecount.Cells(Rrecord + 3, Rcolumns + 1) = GridViewStcodecount.GetFocusedRowCellValue("PriceE")
                            ElseIf Rcolumns = 9 Then
                                ' The unit barcode is stored as text so long digit strings stay
                                ' exact. Excel shows numbers only to 15 significant digits.
                                Stcodecount.Cells(Rrecord + 3, Rcolumns + 1) = "'" & GridViewStcodecount.GetFocusedRowCellValue("Barcodeitem")
                            End If

                        Next
                        ' Each unit record adds one step, as counted by
                        ' GridViewStcodecount.RowCount in the maximum.
                        ProgressBar.Value += 1
                        GridViewStcodecount.MoveNext()
                    Next
                    GridViewStcodecount.MoveFirst()

                    ' The group sheet gets two descriptions. The loop writes the code as text and
                    ' the description raw.
                    Stgroupcode.Cells(2, 1) = "รหัสกลุ่มสินค้า"
                    Stgroupcode.Cells(2, 2) = "รายละเอียดกลุ่มสินค้า"
                    GridViewStgroupcode.MoveFirst()
                    For Rrecord As Integer = 0 To GridViewStgroupcode.RowCount - 1
                        For Rcolumns As Integer = 0 To GridViewStgroupcode.Columns.Count - 1
                            If Rcolumns = 0 Then
                                ' The group code is prefixed here and in column 4 of Stcodemain,
                                ' so a product's group code and this sheet's code compare as equal
                                ' text.
                                Stgroupcode.Cells(Rrecord + 3, Rcolumns + 1) = "'" & GridViewStgroupcode.GetFocusedRowCellValue("Stgroupcode")
                            ElseIf Rcolumns = 1 Then
                                Stgroupcode.Cells(Rrecord + 3, Rcolumns + 1) = GridViewStgroupcode.GetFocusedRowCellValue("Stgroupdes")
                            End If

                        Next
                        ProgressBar.Value += 1
                        GridViewStgroupcode.MoveNext()
                    Next
                    GridViewStgroupcode.MoveFirst()

                    ' The warehouse sheet follows the same two-column pattern as the group sheet.
                    Locationcode.Cells(2, 1) = "รหัสคลัง"
                    Locationcode.Cells(2, 2) = "รายละเอียดคลัง"
                    GridViewLocationcode.MoveFirst()
                    For Rrecord As Integer = 0 To GridViewLocationcode.RowCount - 1
                        For Rcolumns As Integer = 0 To GridViewLocationcode.Columns.Count - 1
                            If Rcolumns = 0 Then
                                ' The warehouse code is prefixed to match Locationmain on the
                                ' product sheet.
                                Locationcode.Cells(Rrecord + 3, Rcolumns + 1) = "'" & GridViewLocationcode.GetFocusedRowCellValue("Locationcode")
                            ElseIf Rcolumns = 1 Then
                                Locationcode.Cells(Rrecord + 3, Rcolumns + 1) = GridViewLocationcode.GetFocusedRowCellValue("Locationdes")
                            End If

                        Next
                        ProgressBar.Value += 1
                        GridViewLocationcode.MoveNext()
                    Next
                    ' After the last product list, every product grid is back on its first row.
                    GridViewLocationcode.MoveFirst()
                End If


                ' Customer lists are filled only when the customer box is ticked. Each sheet
                ' starts its walk with MoveFirst.
                If ChbAr.Checked = True Then
                    'Arcode
                    Arcode.Cells(2, 1) = "รหัสลูกค้า"
                    ' Row 2 descriptions for 24 customer columns. Column 20 gets an empty
                    ' description, matching the empty data branch for index 19.
                    Arcode.Cells(2, 2) = "คำนำหน้าชื่อ"
                    Arcode.Cells(2, 3) = "ชื่อ-นามสกุล"
                    Arcode.Cells(2, 4) = "ชื่อเรียก"
                    Arcode.Cells(2, 5) = "รหัสกลุ่มลูกค้า"
                    Arcode.Cells(2, 6) = "ที่อยู่ที่ติดต่อได้ ฟอร์ม 1"
                    Arcode.Cells(2, 7) = "ที่อยู่ที่ติดต่อได้ ฟอร์ม 2"
                    Arcode.Cells(2, 8) = "ที่อยู่จัดส่งสินค้า ฟอร์ม 1"
                    Arcode.Cells(2, 9) = "ที่อยู่จัดส่งสินค้า ฟอร์ม 2"
                    Arcode.Cells(2, 10) = "Email"
                    Arcode.Cells(2, 11) = "Website"
                    Arcode.Cells(2, 12) = "วันเกิด"
                    ' The descriptions for columns 13 and 14 list the single letters those columns
                    ' accept.
                    Arcode.Cells(2, 13) = "เพศ (N=ไม่ระบุ , M = ชาย , F = หญิง)"
                    Arcode.Cells(2, 14) = "ระดับลูกค้า (A=ดีมาก , B=ดี , C=ปานกลาง , D=พอใช้ , E=แย่)"
                    Arcode.Cells(2, 15) = "ระดับราคาที่ใช้ (สัมพันธ์กับระดับราคาของสินค้า)"
                    Arcode.Cells(2, 16) = "วงเงินเครดิต"
                    Arcode.Cells(2, 17) = "จำนวนวันเครดิต"
                    Arcode.Cells(2, 18) = "สมาชิก"
                    Arcode.Cells(2, 19) = "หมายเหตุ"
                    ' The empty string leaves the column 20 description cell blank. The data loop
                    ' also writes nothing in that column.
                    Arcode.Cells(2, 20) = ""
                    Arcode.Cells(2, 21) = "แผนที่ ละติจูด"
                    Arcode.Cells(2, 22) = "แผนที่ ลองจิจูด"
                    Arcode.Cells(2, 23) = "เลขประจำตัวผู้เสียภาษี"
                    ' Column 24 is the last customer description and matches index 23, the branch
                    ' code.
                    Arcode.Cells(2, 24) = "รหัสสาขา"

                    ' Focus starts at the first customer row, and Rrecord 0 then lands on sheet
                    ' row 3.
                    GridViewArcode.MoveFirst()
                    For Rrecord As Integer = 0 To GridViewArcode.RowCount - 1
                        For Rcolumns As Integer = 0 To GridViewArcode.Columns.Count - 1
                            If Rcolumns = 0 Then
                                ' The customer code is prefixed as text. The contact, member and
                                ' phone sheets prefix the same field, so all four sheets agree on
                                ' it.
                                Arcode.Cells(Rrecord + 3, Rcolumns + 1) = "'" & GridViewArcode.GetFocusedRowCellValue("Arcode")
                            ElseIf Rcolumns = 1 Then
                                Arcode.Cells(Rrecord + 3, Rcolumns + 1) = GridViewArcode.GetFocusedRowCellValue("Artitle")
                            ElseIf Rcolumns = 2 Then
                                Arcode.Cells(Rrecord + 3, Rcolumns + 1) = GridViewArcode.GetFocusedRowCellValue("Arname")
                            ElseIf Rcolumns = 3 Then
                                Arcode.Cells(Rrecord + 3, Rcolumns + 1) = GridViewArcode.GetFocusedRowCellValue("Arcallname")
                            ElseIf Rcolumns = 4 Then
                                ' The group code is prefixed to match the prefixed code on the
                                ' Argroupcode sheet.
                                Arcode.Cells(Rrecord + 3, Rcolumns + 1) = "'" & GridViewArcode.GetFocusedRowCellValue("Argroupcode")
                            ElseIf Rcolumns = 5 Then
                                ' Address fields are written raw, as the grid returns them.
                                Arcode.Cells(Rrecord + 3, Rcolumns + 1) = GridViewArcode.GetFocusedRowCellValue("Araddr1")
                            ElseIf Rcolumns = 6 Then
                                Arcode.Cells(Rrecord + 3, Rcolumns + 1) = GridViewArcode.GetFocusedRowCellValue("Araddr2")
                            ElseIf Rcolumns = 7 Then
                                Arcode.Cells(Rrecord + 3, Rcolumns + 1) = GridViewArcode.GetFocusedRowCellValue("Ardocaddr1")
                            ElseIf Rcolumns = 8 Then
                                Arcode.Cells(Rrecord + 3, Rcolumns + 1) = GridViewArcode.GetFocusedRowCellValue("Ardocaddr2")
                            ElseIf Rcolumns = 9 Then
                                Arcode.Cells(Rrecord + 3, Rcolumns + 1) = GridViewArcode.GetFocusedRowCellValue("Aremail")
                            ElseIf Rcolumns = 10 Then
                                Arcode.Cells(Rrecord + 3, Rcolumns + 1) = GridViewArcode.GetFocusedRowCellValue("Arwebsite")
                            ElseIf Rcolumns = 11 Then
                                ' The birthday is written as text, so Excel keeps it exactly as
                                ' the grid gives it and does not read it as a date.
                                Arcode.Cells(Rrecord + 3, Rcolumns + 1) = "'" & GridViewArcode.GetFocusedRowCellValue("Arbirthday")
                            ElseIf Rcolumns = 12 Then
                                ' Arsex, Arlevel and Arpricetype are written raw as the single
                                ' codes listed in their descriptions.
                                Arcode.Cells(Rrecord + 3, Rcolumns + 1) = GridViewArcode.GetFocusedRowCellValue("Arsex")
                            ElseIf Rcolumns = 13 Then
                                Arcode.Cells(Rrecord + 3, Rcolumns + 1) = GridViewArcode.GetFocusedRowCellValue("Arlevel")
                            ElseIf Rcolumns = 14 Then
                                Arcode.Cells(Rrecord + 3, Rcolumns + 1) = GridViewArcode.GetFocusedRowCellValue("Arpricetype")
                            ElseIf Rcolumns = 15 Then
                                ' Credit limit and credit days are unprefixed, so numeric values
                                ' stay numbers.
                                Arcode.Cells(Rrecord + 3, Rcolumns + 1) = GridViewArcode.GetFocusedRowCellValue("Arcreditmoney")
                            ElseIf Rcolumns = 16 Then
                                Arcode.Cells(Rrecord + 3, Rcolumns + 1) = GridViewArcode.GetFocusedRowCellValue("Arcreditday")
                            ElseIf Rcolumns = 17 Then
                                Arcode.Cells(Rrecord + 3, Rcolumns + 1) = GridViewArcode.GetFocusedRowCellValue("Armember")
                            ElseIf Rcolumns = 18 Then
                                ' Arcomments is index 18, column 19. Index 19 that follows writes
                                ' nothing, so column 20 stays blank.
                                Arcode.Cells(Rrecord + 3, Rcolumns + 1) = GridViewArcode.GetFocusedRowCellValue("Arcomments")
                            ElseIf Rcolumns = 19 Then
                            ElseIf Rcolumns = 20 Then
                                ' Latitude and longitude go to columns 21 and 22 without a prefix,
                                ' so numeric coordinates remain numbers.
                                Arcode.Cells(Rrecord + 3, Rcolumns + 1) = GridViewArcode.GetFocusedRowCellValue("Latitude")
                            ElseIf Rcolumns = 21 Then
                                Arcode.Cells(Rrecord + 3, Rcolumns + 1) = GridViewArcode.GetFocusedRowCellValue("Longitude")
                            ElseIf Rcolumns = 22 Then
                                ' Tax ID and branch code are text so leading zeros survive.
                                Arcode.Cells(Rrecord + 3, Rcolumns + 1) = "'" & GridViewArcode.GetFocusedRowCellValue("Artaxid")
                            ElseIf Rcolumns = 23 Then
                                ' The branch code is the last branch. Indexes past 23 write
                                ' nothing.
                                Arcode.Cells(Rrecord + 3, Rcolumns + 1) = "'" & GridViewArcode.GetFocusedRowCellValue("Arbranchcode")
                            End If

                        Next
                        ProgressBar.Value += 1
                        GridViewArcode.MoveNext()
                    Next
                    GridViewArcode.MoveFirst()

                    'Arcontact
                    Arcontact.Cells(2, 1) = "รหัสลูกค้า"
                    ' Seven contact descriptions, one for each field the contact loop writes.
                    Arcontact.Cells(2, 2) = "คำนำหน้าชื่อ"
                    Arcontact.Cells(2, 3) = "ชื่อผู้ติดต่อ"
                    Arcontact.Cells(2, 4) = "ชื่อตำแหน่ง"
                    Arcontact.Cells(2, 5) = "วันเกิดผู้ติดต่อ"
                    Arcontact.Cells(2, 6) = "เบอร์โทรศัพท์"
                    Arcontact.Cells(2, 7) = "Email"

                    ' Focus is reset before the contact walk, as for every grid.
                    GridViewArcontact.MoveFirst()
                    For Rrecord As Integer = 0 To GridViewArcontact.RowCount - 1
                        For Rcolumns As Integer = 0 To GridViewArcontact.Columns.Count - 1

                            If Rcolumns = 0 Then
                                ' The customer code is text here as on Arcode, so both sheets hold
                                ' the same value for the same customer.
                                Arcontact.Cells(Rrecord + 3, Rcolumns + 1) = "'" & GridViewArcontact.GetFocusedRowCellValue("Arcode")
                            ElseIf Rcolumns = 1 Then
                                Arcontact.Cells(Rrecord + 3, Rcolumns + 1) = GridViewArcontact.GetFocusedRowCellValue("Arcontacttitle")
                            ElseIf Rcolumns = 2 Then
                                Arcontact.Cells(Rrecord + 3, Rcolumns + 1) = GridViewArcontact.GetFocusedRowCellValue("Arcontactname")
                            ElseIf Rcolumns = 3 Then
                                Arcontact.Cells(Rrecord + 3, Rcolumns + 1) = GridViewArcontact.GetFocusedRowCellValue("Arcontactposition")
                            ElseIf Rcolumns = 4 Then
                                ' The contact birthday is written raw, unlike Arbirthday on the
                                ' main sheet, so it is not forced to text.
                                Arcontact.Cells(Rrecord + 3, Rcolumns + 1) = GridViewArcontact.GetFocusedRowCellValue("Arcontactbirthday")
                            ElseIf Rcolumns = 5 Then
                                ' Phone numbers are stored as text so a leading zero is kept.
                                Arcontact.Cells(Rrecord + 3, Rcolumns + 1) = "'" & GridViewArcontact.GetFocusedRowCellValue("Arcontacttel")
                            ElseIf Rcolumns = 6 Then
                                Arcontact.Cells(Rrecord + 3, Rcolumns + 1) = GridViewArcontact.GetFocusedRowCellValue("Arcontactmail")
                            End If

                        Next
                        ' One step per contact row, matching GridViewArcontact.RowCount in the
                        ' customer sum.
                        ProgressBar.Value += 1
                        GridViewArcontact.MoveNext()
                    Next
                    GridViewArcontact.MoveFirst()

                    Argroupcode.Cells(2, 1) = "รหัสกลุ่มลูกค้า"
                    Argroupcode.Cells(2, 2) = "รายละเอียดกลุ่มลูกค้า"
                    GridViewArgroupcode.MoveFirst()
                    For Rrecord As Integer = 0 To GridViewArgroupcode.RowCount - 1
                        For Rcolumns As Integer = 0 To GridViewArgroupcode.Columns.Count - 1
                            If Rcolumns = 0 Then
                                ' The customer group code is text, matching column 5 of Arcode.
                                Argroupcode.Cells(Rrecord + 3, Rcolumns + 1) = "'" & GridViewArgroupcode.GetFocusedRowCellValue("Argroupcode")
                            ElseIf Rcolumns = 1 Then
                                Argroupcode.Cells(Rrecord + 3, Rcolumns + 1) = GridViewArgroupcode.GetFocusedRowCellValue("Argroupdes")
                            End If

                        Next
                        ProgressBar.Value += 1
                        GridViewArgroupcode.MoveNext()
                    Next
                    GridViewArgroupcode.MoveFirst()

                    ' Ten member descriptions; the loop writes ten fields in the same order.
                    Armember.Cells(2, 1) = "รหัสลูกค้า"
                    Armember.Cells(2, 2) = "วันที่สมัครสมาชิก"
                    Armember.Cells(2, 3) = "วันที่สิ้นสุดสมาชิก"
                    Armember.Cells(2, 4) = "สะสมคะแนน"
                    Armember.Cells(2, 5) = "จำนวนคะแนนสะสม"
                    Armember.Cells(2, 6) = "จำนวนเงินยอดซื้อที่ได้รับ 1 แต้ม"
                    Armember.Cells(2, 7) = "รหัสโปรโมชั่นที่ใช้"
                    Armember.Cells(2, 8) = "รายละเอียด"
                    Armember.Cells(2, 9) = "เงื่อนไขพิเศษสำหรับสมาชิก 1"
                    Armember.Cells(2, 10) = "เงื่อนไขพิเศษสำหรับสมาชิก 2"

                    GridViewArmember.MoveFirst()


                    ' Member rows are walked the same way as the others. Rrecord picks the sheet
                    ' row and the focused row supplies the values.
                    For Rrecord As Integer = 0 To GridViewArmember.RowCount - 1
                        For Rcolumns As Integer = 0 To GridViewArmember.Columns.Count - 1
                            If Rcolumns = 0 Then
                                ' The member's customer code is prefixed, the same as on Arcode.
                                Armember.Cells(Rrecord + 3, Rcolumns + 1) = "'" & GridViewArmember.GetFocusedRowCellValue("Arcode")
                            ElseIf Rcolumns = 1 Then
                                ' Begin and end dates are written raw, so Excel receives the
                                ' grid's value type.
                                Armember.Cells(Rrecord + 3, Rcolumns + 1) = GridViewArmember.GetFocusedRowCellValue("Memberbeginday")
                            ElseIf Rcolumns = 2 Then
                                Armember.Cells(Rrecord + 3, Rcolumns + 1) = GridViewArmember.GetFocusedRowCellValue("Memberendday")
                            ElseIf Rcolumns = 3 Then
                                ' Keepscore, Memberscore and Scorecondition are written raw, so
                                ' numeric values stay numbers.
                                Armember.Cells(Rrecord + 3, Rcolumns + 1) = GridViewArmember.GetFocusedRowCellValue("Keepscore")
                            ElseIf Rcolumns = 4 Then
                                Armember.Cells(Rrecord + 3, Rcolumns + 1) = GridViewArmember.GetFocusedRowCellValue("Memberscore")
                            ElseIf Rcolumns = 5 Then
                                Armember.Cells(Rrecord + 3, Rcolumns + 1) = GridViewArmember.GetFocusedRowCellValue("Scorecondition")
                            ElseIf Rcolumns = 6 Then
                                ' The promotion code is prefixed as text, and its description in
                                ' the next column is raw.
                                Armember.Cells(Rrecord + 3, Rcolumns + 1) = "'" & GridViewArmember.GetFocusedRowCellValue("Promotioncode")
                            ElseIf Rcolumns = 7 Then
                                Armember.Cells(Rrecord + 3, Rcolumns + 1) = GridViewArmember.GetFocusedRowCellValue("Promotiondes")
                            ElseIf Rcolumns = 8 Then
                                ' Member conditions are written as text, so Excel shows them as
                                ' entered.
                                Armember.Cells(Rrecord + 3, Rcolumns + 1) = "'" & GridViewArmember.GetFocusedRowCellValue("Membercondition1")
                            ElseIf Rcolumns = 9 Then
                                ' The second condition is prefixed the same way as the first.
                                Armember.Cells(Rrecord + 3, Rcolumns + 1) = "'" & GridViewArmember.GetFocusedRowCellValue("Membercondition2")
                            End If
                        Next
                        ProgressBar.Value += 1
                        GridViewArmember.MoveNext()
                    Next
                    GridViewArmember.MoveFirst()

                    Arphone.Cells(2, 1) = "รหัสลูกค้า"
                    Arphone.Cells(2, 2) = "ชนิดเบอร์โทรศัพท์"
                    Arphone.Cells(2, 3) = "หมายเลขโทรศัพท์"
                    Arphone.Cells(2, 4) = "เบอร์ต่อ"
                    GridViewArphone.MoveFirst()
                    For Rrecord As Integer = 0 To GridViewArphone.RowCount - 1
                        For Rcolumns As Integer = 0 To GridViewArphone.Columns.Count - 1
                            If Rcolumns = 0 Then
                                Arphone.Cells(Rrecord + 3, Rcolumns + 1) = "'" & GridViewArphone.GetFocusedRowCellValue("Arcode")
                            ElseIf Rcolumns = 1 Then
                                ' The phone type is written raw here, while the supplier phone
                                ' sheet prefixes its type.
                                Arphone.Cells(Rrecord + 3, Rcolumns + 1) = GridViewArphone.GetFocusedRowCellValue("Arphonetype")
                            ElseIf Rcolumns = 2 Then
                                ' The phone number is text so leading zeros and long digit runs
                                ' are kept.
                                Arphone.Cells(Rrecord + 3, Rcolumns + 1) = "'" & GridViewArphone.GetFocusedRowCellValue("Arphoneno")
                            ElseIf Rcolumns = 3 Then
                                Arphone.Cells(Rrecord + 3, Rcolumns + 1) = GridViewArphone.GetFocusedRowCellValue("Arphoneext")
                            End If

                        Next
                        ProgressBar.Value += 1
                        GridViewArphone.MoveNext()
                    Next
                    ' After the customer block, every customer grid is back on its first row.
                    GridViewArphone.MoveFirst()
                End If

                ' Supplier lists are filled only when the supplier box is ticked. The layout
                ' mirrors the customer sheets without a price level column.
                If ChbAp.Checked = True Then
                    'Apcode
                    Apcode.Cells(2, 1) = "รหัสผู้จำหน่าย"
                    ' 22 supplier descriptions, one for each column sized earlier.
                    Apcode.Cells(2, 2) = "คำนำหน้าชื่อ"
                    Apcode.Cells(2, 3) = "ชื่อ-นามสกุล"
                    Apcode.Cells(2, 4) = "ชื่อเรียก"
                    Apcode.Cells(2, 5) = "รหัสกลุ่มผู้จำหน่าย"
                    Apcode.Cells(2, 6) = "ที่อยู่ที่ติดต่อได้ ฟอร์ม 1"
                    Apcode.Cells(2, 7) = "ที่อยู่ที่ติดต่อได้ ฟอร์ม 2"
                    Apcode.Cells(2, 8) = "ที่อยู่จัดส่งสินค้า ฟอร์ม 1"
                    Apcode.Cells(2, 9) = "ที่อยู่จัดส่งสินค้า ฟอร์ม 2"
                    Apcode.Cells(2, 10) = "Email"
                    Apcode.Cells(2, 11) = "Website"
                    Apcode.Cells(2, 12) = "วันเกิด"
                    Apcode.Cells(2, 13) = "เพศ (N=ไม่ระบุ , M = ชาย , F = หญิง)"
                    ' The column 14 description lists the level letters the supplier level field
                    ' takes.
                    Apcode.Cells(2, 14) = "ระดับผู้จำหน่าย (A=ดีมาก , B=ดี , C=ปานกลาง , D=พอใช้ , E=แย่)"
                    Apcode.Cells(2, 15) = "วงเงินเครดิต"
                    Apcode.Cells(2, 16) = "จำนวนวันเครดิต"
                    Apcode.Cells(2, 17) = "หมายเหตุ"
                    ' Column 18 keeps its description, but index 17 in the data loop writes
                    ' nothing, so its data cells stay blank.
                    Apcode.Cells(2, 18) = "รูปภาพ"
                    Apcode.Cells(2, 19) = "แผนที่ ละติจูด"
                    Apcode.Cells(2, 20) = "แผนที่ ลองจิจูด"
                    Apcode.Cells(2, 21) = "เลขประจำตัวผู้เสียภาษี"
                    Apcode.Cells(2, 22) = "รหัสสาขา"

                    GridViewApcode.MoveFirst()
                    For Rrecord As Integer = 0 To GridViewApcode.RowCount - 1
                        For Rcolumns As Integer = 0 To GridViewApcode.Columns.Count - 1
                            If Rcolumns = 0 Then
                                ' The supplier code is prefixed, as on Apcontact and Apphone.
                                Apcode.Cells(Rrecord + 3, Rcolumns + 1) = "'" & GridViewApcode.GetFocusedRowCellValue("Apcode")
                            ElseIf Rcolumns = 1 Then
                                Apcode.Cells(Rrecord + 3, Rcolumns + 1) = GridViewApcode.GetFocusedRowCellValue("Aptitle")
                            ElseIf Rcolumns = 2 Then
                                Apcode.Cells(Rrecord + 3, Rcolumns + 1) = GridViewApcode.GetFocusedRowCellValue("Apname")
                            ElseIf Rcolumns = 3 Then
                                Apcode.Cells(Rrecord + 3, Rcolumns + 1) = GridViewApcode.GetFocusedRowCellValue("Apcallname")
                            ElseIf Rcolumns = 4 Then
                                ' The supplier group code is prefixed to match the code on
                                ' Apgroupcode.
                                Apcode.Cells(Rrecord + 3, Rcolumns + 1) = "'" & GridViewApcode.GetFocusedRowCellValue("Apgroupcode")
                            ElseIf Rcolumns = 5 Then
                                Apcode.Cells(Rrecord + 3, Rcolumns + 1) = GridViewApcode.GetFocusedRowCellValue("Apaddr1")
                            ElseIf Rcolumns = 6 Then
                                Apcode.Cells(Rrecord + 3, Rcolumns + 1) = GridViewApcode.GetFocusedRowCellValue("Apaddr2")
                            ElseIf Rcolumns = 7 Then
                                Apcode.Cells(Rrecord + 3, Rcolumns + 1) = GridViewApcode.GetFocusedRowCellValue("Apdocaddr1")
                            ElseIf Rcolumns = 8 Then
                                Apcode.Cells(Rrecord + 3, Rcolumns + 1) = GridViewApcode.GetFocusedRowCellValue("Apdocaddr2")
                            ElseIf Rcolumns = 9 Then
                                Apcode.Cells(Rrecord + 3, Rcolumns + 1) = GridViewApcode.GetFocusedRowCellValue("Apemail")
                            ElseIf Rcolumns = 10 Then
                                Apcode.Cells(Rrecord + 3, Rcolumns + 1) = GridViewApcode.GetFocusedRowCellValue("Apwebsite")
                            ElseIf Rcolumns = 11 Then
                                ' The supplier birthday is written as text, the same as the
                                ' customer birthday.
                                Apcode.Cells(Rrecord + 3, Rcolumns + 1) = "'" & GridViewApcode.GetFocusedRowCellValue("Apbirthday")
                            ElseIf Rcolumns = 12 Then
                                Apcode.Cells(Rrecord + 3, Rcolumns + 1) = GridViewApcode.GetFocusedRowCellValue("Apsex")
                            ElseIf Rcolumns = 13 Then
                                Apcode.Cells(Rrecord + 3, Rcolumns + 1) = GridViewApcode.GetFocusedRowCellValue("Aplevel")
                            ElseIf Rcolumns = 14 Then
                                ' There is no price level field, so credit money is index 14 here
                                ' against 15 on the customer sheet. Later indexes are shifted by
                                ' one in the same way.
                                Apcode.Cells(Rrecord + 3, Rcolumns + 1) = GridViewApcode.GetFocusedRowCellValue("Apcreditmoney")
                            ElseIf Rcolumns = 15 Then
                                Apcode.Cells(Rrecord + 3, Rcolumns + 1) = GridViewApcode.GetFocusedRowCellValue("Apcreditday")
                            ElseIf Rcolumns = 16 Then
                                ' Apcomments at index 16 is followed by the empty index 17.
                                Apcode.Cells(Rrecord + 3, Rcolumns + 1) = GridViewApcode.GetFocusedRowCellValue("Apcomments")
                            ElseIf Rcolumns = 17 Then
                            ElseIf Rcolumns = 18 Then
                                ' Latitude and longitude are indexes 18 and 19, sheet columns 19
                                ' and 20, written raw.
                                Apcode.Cells(Rrecord + 3, Rcolumns + 1) = GridViewApcode.GetFocusedRowCellValue("Latitude")
                            ElseIf Rcolumns = 19 Then
                                Apcode.Cells(Rrecord + 3, Rcolumns + 1) = GridViewApcode.GetFocusedRowCellValue("Longitude")
                            ElseIf Rcolumns = 20 Then
                                ' Tax ID and branch code are text so leading zeros survive.
                                Apcode.Cells(Rrecord + 3, Rcolumns + 1) = "'" & GridViewApcode.GetFocusedRowCellValue("Aptaxid")
                            ElseIf Rcolumns = 21 Then
                                ' The branch code at index 21 is the last supplier field.
                                Apcode.Cells(Rrecord + 3, Rcolumns + 1) = "'" & GridViewApcode.GetFocusedRowCellValue("Apbranchcode")
                            End If
                        Next
                        ProgressBar.Value += 1
                        GridViewApcode.MoveNext()
                    Next
                    GridViewApcode.MoveFirst()

                    'Apcontact
                    Apcontact.Cells(2, 1) = "รหัสผู้จำหน่าย"
                    Apcontact.Cells(2, 2) = "คำนำหน้าชื่อ"
                    Apcontact.Cells(2, 3) = "ชื่อผู้ติดต่อ"
                    Apcontact.Cells(2, 4) = "ชื่อตำแหน่ง"
                    Apcontact.Cells(2, 5) = "วันเกิด"
                    Apcontact.Cells(2, 6) = "เบอร์โทรศัพท์"
                    Apcontact.Cells(2, 7) = "E-mail"
                    ' Focus is reset to the first supplier contact row before reading.
                    GridViewApcontact.MoveFirst()
                    For Rrecord As Integer = 0 To GridViewApcontact.RowCount - 1
                        For Rcolumns As Integer = 0 To GridViewApcontact.Columns.Count - 1

                            If Rcolumns = 0 Then
                                ' The supplier code is text here as on Apcode, so rows match by
                                ' the same value.
                                Apcontact.Cells(Rrecord + 3, Rcolumns + 1) = "'" & GridViewApcontact.GetFocusedRowCellValue("Apcode")
                            ElseIf Rcolumns = 1 Then
                                Apcontact.Cells(Rrecord + 3, Rcolumns + 1) = GridViewApcontact.GetFocusedRowCellValue("Apcontacttitle")
                            ElseIf Rcolumns = 2 Then
                                Apcontact.Cells(Rrecord + 3, Rcolumns + 1) = GridViewApcontact.GetFocusedRowCellValue("Apcontactname")
                            ElseIf Rcolumns = 3 Then
                                Apcontact.Cells(Rrecord + 3, Rcolumns + 1) = GridViewApcontact.GetFocusedRowCellValue("Apcontactposition")
                            ElseIf Rcolumns = 4 Then
                                ' The contact birthday is written raw, as on the customer contact
                                ' sheet.
                                Apcontact.Cells(Rrecord + 3, Rcolumns + 1) = GridViewApcontact.GetFocusedRowCellValue("Apcontactbirthday")
                            ElseIf Rcolumns = 5 Then
                                ' The contact phone is text so a leading zero is kept.
                                Apcontact.Cells(Rrecord + 3, Rcolumns + 1) = "'" & GridViewApcontact.GetFocusedRowCellValue("Apcontacttel")
                            ElseIf Rcolumns = 6 Then
                                Apcontact.Cells(Rrecord + 3, Rcolumns + 1) = GridViewApcontact.GetFocusedRowCellValue("Apcontactmail")
                            End If
                        Next
                        ProgressBar.Value += 1
                        GridViewApcontact.MoveNext()
                    Next
                    GridViewApcontact.MoveFirst()

                    Apgroupcode.Cells(2, 1) = "รหัสกลุ่มผู้จำหน่าย"
                    Apgroupcode.Cells(2, 2) = "รายละเอียดผู้จำหน่าย"
                    GridViewApgroupcode.MoveFirst()
                    For Rrecord As Integer = 0 To GridViewApgroupcode.RowCount - 1
                        For Rcolumns As Integer = 0 To GridViewApgroupcode.Columns.Count - 1
                            If Rcolumns = 0 Then
                                ' The group code is prefixed, matching column 5 of Apcode.
                                Apgroupcode.Cells(Rrecord + 3, Rcolumns + 1) = "'" & GridViewApgroupcode.GetFocusedRowCellValue("Apgroupcode")
                            ElseIf Rcolumns = 1 Then
                                Apgroupcode.Cells(Rrecord + 3, Rcolumns + 1) = GridViewApgroupcode.GetFocusedRowCellValue("Apgroupdes")
                            End If

                        Next
                        ProgressBar.Value += 1
                        GridViewApgroupcode.MoveNext()
                    Next
                    GridViewApgroupcode.MoveFirst()

                    Apphone.Cells(2, 1) = "รหัสผู้จำหน่าย"
                    Apphone.Cells(2, 2) = "ชนิดเบอร์โทรศัพท์"
                    Apphone.Cells(2, 3) = "หมายเลขโทรศัพท์"
                    Apphone.Cells(2, 4) = "เบอร์ต่อ"
                    GridViewApphone.MoveFirst()
                    For Rrecord As Integer = 0 To GridViewApphone.RowCount - 1
                        For Rcolumns As Integer = 0 To GridViewApphone.Columns.Count - 1
                            If Rcolumns = 0 Then
                                ' On this sheet the phone type is also written as text, along with
                                ' the code and number.
                                Apphone.Cells(Rrecord + 3, Rcolumns + 1) = "'" & GridViewApphone.GetFocusedRowCellValue("Apcode")
                            ElseIf Rcolumns = 1 Then
                                ' The phone type is prefixed as text on this sheet, unlike the raw
                                ' type on Arphone.
                                Apphone.Cells(Rrecord + 3, Rcolumns + 1) = "'" & GridViewApphone.GetFocusedRowCellValue("Apphonetype")
                            ElseIf Rcolumns = 2 Then
                                Apphone.Cells(Rrecord + 3, Rcolumns + 1) = "'" & GridViewApphone.GetFocusedRowCellValue("Apphoneno")
                            ElseIf Rcolumns = 3 Then
                                ' The extension is the only unprefixed field on the supplier phone
                                ' sheet.
                                Apphone.Cells(Rrecord + 3, Rcolumns + 1) = GridViewApphone.GetFocusedRowCellValue("Apphoneext")
                            End If

                        Next
                        ProgressBar.Value += 1
                        GridViewApphone.MoveNext()
                    Next
                    GridViewApphone.MoveFirst()
                End If

                'จบเพิ่มผู้จำหน่าย---------------------------------------------------------
                ProgressBar.Value = ProgressBar.Maximum

                'บันทึกไฟล์
                ObjExcel.DisplayAlerts = False
                ' DisplayAlerts is off so Excel does not stop on its own overwrite prompt when the
                ' file exists. The save dialog has already asked by default. SaveAs writes in the
                ' .xlsx format chosen by the filter.
                ObjBook.SaveAs(path, AccessMode:=Excel.XlSaveAsAccessMode.xlExclusive)
                ' The book is closed before Quit so Excel does not ask about it on exit.
                ObjBook.Close()
                ' Quit ends the Excel session. .NET still holds its own wrappers for the objects
                ' until they are released below.
                ObjExcel.Quit()
                ' Releasing the COM objects lets the Excel process end.
                For Each mObj As Object In New Object() {Stcodemain, Stcodecount, Stgroupcode, Locationcode, Arcode, Arcontact, Argroupcode, Armember, Arphone, Apcode, Apcontact, Apgroupcode, Apphone, ObjBook, ObjExcel}
                    ' FinalReleaseComObject drops each wrapper's reference count to zero. The
                    ' array lists the sheets before the book and the book before the application.
                    If System.Runtime.InteropServices.Marshal.IsComObject(mObj) Then System.Runtime.InteropServices.Marshal.FinalReleaseComObject(mObj)
                Next
                ' Clearing the variable leaves no live reference from this method to the released
                ' application object.
                ObjExcel = Nothing
                ' Collect and then WaitForPendingFinalizers clean up wrappers that were never
                ' released one by one, such as those made for Cells, Columns and Interior calls.
                GC.Collect()
                GC.WaitForPendingFinalizers()
                ' The cursor is reset on the success path here and on the error path in the Catch.
                Me.Cursor = Cursors.Arrow
                'จบ
                MessageBox.Show(mExportMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Catch ex As Exception
                ' Chr(13) puts the exception text on a line under the general error message.
                MessageBox.Show(mErrorMsg & Chr(13) & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Cleanup runs only if Excel was started. The book, sheets and cell objects are
                ' left to the garbage collection below.
                If ObjExcel IsNot Nothing Then
                    ' Quit is wrapped in its own Try because the failure may have left Excel
                    ' unable to respond. Any error here is ignored so the release still runs.
                    Try
                        ' Alerts are turned off first so Quit does not stop on a prompt to save
                        ' the unsaved workbook.
                        ObjExcel.DisplayAlerts = False
                        ObjExcel.Quit()
                    Catch
                    End Try
                    ' Only the application object is force-released here.
                    If System.Runtime.InteropServices.Marshal.IsComObject(ObjExcel) Then System.Runtime.InteropServices.Marshal.FinalReleaseComObject(ObjExcel)
                    ObjExcel = Nothing
                    GC.Collect()
                    GC.WaitForPendingFinalizers()
                End If
                ' The arrow cursor is restored even when Excel was never started.
                Me.Cursor = Cursors.Arrow
            End Try
        End If
    End Sub
    'จบส่งข้อมูล
End Class
