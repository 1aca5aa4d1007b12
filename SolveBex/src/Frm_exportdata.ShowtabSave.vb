' Shows or hides groups of tab pages according to three checkboxes, and runs the save when the
' toolbar Save button is clicked. Each checkbox change rebuilds the visible tabs through Showtab
' and clears mCheckselection. SaveData reads that flag: when it is False the user sees a warning
' and must confirm before AddData runs, and confirming also sets mCheckemtry.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports Microsoft.Office.Interop
Partial Public Class Frm_exportdata
    Inherits System.Windows.Forms.Form

    Private Sub Showtab()
        SetTemp()
        ' Every page is removed before any is added back, so toggling a checkbox never leaves a
        ' page listed twice and the tab order starts from empty.
        TabControl.TabPages.Remove(TabPage1)
        TabControl.TabPages.Remove(TabPage2)
        TabControl.TabPages.Remove(TabPage2)
        TabControl.TabPages.Remove(TabPage3)
        TabControl.TabPages.Remove(TabPage4)
        TabControl.TabPages.Remove(TabPage5)
        TabControl.TabPages.Remove(TabPage6)
        TabControl.TabPages.Remove(TabPage7)
        TabControl.TabPages.Remove(TabPage8)
        TabControl.TabPages.Remove(TabPage9)
        TabControl.TabPages.Remove(TabPage10)
        TabControl.TabPages.Remove(TabPage11)
        TabControl.TabPages.Remove(TabPage12)
        TabControl.TabPages.Remove(TabPage13)
        ' The pages form three groups: ChbSt controls pages 1–4, ChbAr controls pages 5–9 and
        ' ChbAp controls pages 10–13. Every branch adds the groups in that order. For example,
        ' with only ChbAr and ChbAp checked, the tabs are pages 5 through 13, and with nothing
        ' checked, no tabs remain.
        If ChbSt.Checked = True Then
            TabControl.TabPages.Add(TabPage1)
            TabControl.TabPages.Add(TabPage2)
            TabControl.TabPages.Add(TabPage3)
            TabControl.TabPages.Add(TabPage4)
            If ChbAr.Checked = True Then
                TabControl.TabPages.Add(TabPage5)
                TabControl.TabPages.Add(TabPage6)
                TabControl.TabPages.Add(TabPage7)
                TabControl.TabPages.Add(TabPage8)
                TabControl.TabPages.Add(TabPage9)
            End If
            If ChbAp.Checked = True Then
                TabControl.TabPages.Add(TabPage10)
                TabControl.TabPages.Add(TabPage11)
                TabControl.TabPages.Add(TabPage12)
                TabControl.TabPages.Add(TabPage13)
            End If
        Else
            If ChbAr.Checked = True Then
                TabControl.TabPages.Add(TabPage5)
                TabControl.TabPages.Add(TabPage6)
                TabControl.TabPages.Add(TabPage7)
                TabControl.TabPages.Add(TabPage8)
                TabControl.TabPages.Add(TabPage9)
                If ChbAp.Checked = True Then
                    TabControl.TabPages.Add(TabPage10)
                    TabControl.TabPages.Add(TabPage11)
                    TabControl.TabPages.Add(TabPage12)
                    TabControl.TabPages.Add(TabPage13)
                End If
            Else
                If ChbAp.Checked = True Then
                    TabControl.TabPages.Add(TabPage10)
                    TabControl.TabPages.Add(TabPage11)
                    TabControl.TabPages.Add(TabPage12)
                    TabControl.TabPages.Add(TabPage13)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any change in a selection rebuilds the tabs and marks the selection as unconfirmed, so the
    ''' next save shows the warning again.
    ''' </summary>
    Private Sub ChbSt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChbSt.CheckedChanged
        Showtab()
        mCheckselection = False
    End Sub

    Private Sub ChbAr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChbAr.CheckedChanged
        Showtab()
        mCheckselection = False
    End Sub

    Private Sub ChbAp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChbAp.CheckedChanged
        Showtab()
        mCheckselection = False
    End Sub

    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub
    ''' <summary>
    ''' AddData runs directly when mCheckselection is True. Otherwise the user first sees mSelectMsg
    ''' and then must answer Yes to mWarningMsg2.
    ''' </summary>
    Private Sub SaveData()
        If mCheckselection = False Then
            MessageBox.Show(mSelectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Answering No ends the save without calling AddData. Answering Yes sets mCheckemtry
            ' to True before AddData runs.
            If MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            Else
                mCheckemtry = True
            End If
        End If
        AddData()
    End Sub


End Class
