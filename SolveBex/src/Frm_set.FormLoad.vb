' On load, the form builds and applies its language text, locks the Locationcode grid column when
' myWorkBranch is "Y", saves the caption, runs the permission check, then fixes size and layout
' from myFormSize before clearing the inputs.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Windows.Forms.Control

Partial Public Class Frm_set
    Inherits System.Windows.Forms.Form

   Private Sub Frm_set_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
      CreateLanguageFileWithGrid(Me, TabControl, GridControl)
      SetLanguage()
      ' Only the exact value "Y" locks the column; it can then be neither edited nor focused.
      If myWorkBranch = "Y" Then
         With Me.GridView.Columns("Locationcode")
            .OptionsColumn.AllowEdit = False
            .OptionsColumn.AllowFocus = False
         End With
      End If

      ' The caption is saved only after the language setup above has run.
      mFormtext = Text
      CleckPermission()
      Formsizemode()
      ClearText()

   End Sub
   Private Sub Formsizemode()
      ' Any value other than "ORG" or "FHD" keeps the designer's layout.
      If myFormSize = "ORG" Then
         Me.Size = New System.Drawing.Size(1020, 615)
         Me.TabControlFHD.Visible = False
         Me.GridControl.Size = New System.Drawing.Size(978, 281)
         Me.BtnAddItem.Location = New System.Drawing.Point(10, 482)
         Me.BtnRemoveItem.Location = New System.Drawing.Point(43, 482)
      End If
      ' FHD mode also shows the extra tab, sets both dates to today, then runs its own language
      ' and search setup.
      If myFormSize = "FHD" Then
         Me.Size = New System.Drawing.Size(1755, 880)
         Me.TabControlFHD.Visible = True
         Me.GridControl.Size = New System.Drawing.Size(978, 555)
         Me.BtnAddItem.Location = New System.Drawing.Point(10, 756)
         Me.BtnRemoveItem.Location = New System.Drawing.Point(43, 756)
         Me.TxtBeginday.DateTime = Date.Now
         Me.TxtEndday.DateTime = Date.Now
         SetLanguageFHD()
         SetTempSeek()
      End If
   End Sub
End Class
