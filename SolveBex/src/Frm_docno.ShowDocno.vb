' Loads the document-numbering settings of the current branch from the Docno table into the form's
' controls. Each document or code type gets a text prefix control (the "ref" column) and a
' running-number control (the "run" column). ShowDocno picks the ADO.NET provider from
' myDatabasetype, opens the shared myConn with myStrConn, and runs a parameterized query on
' myBranchNo. It then copies the first returned row field by field.
Imports MySql.Data
Partial Public Class Frm_docno
    Inherits System.Windows.Forms.Form
#Region "Show"
    Private Sub ShowDocno()
        ' 0 selects OleDb, 1 SQL Server and 2 MySQL. Any other value creates no new objects, so
        ' the steps below work on whatever myConn and myCmd already hold.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
        End Select
        Dim Str As String = ""
        Try
            With myConn
                ' Closing first lets the connection string be reassigned, since it can only be set
                ' while the connection is closed.
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            ' OleDb binds parameters by position with a "?" placeholder, while SqlClient and
            ' MySqlClient bind by name. This is why the placeholder text depends on the provider
            ' while the parameter added below is always named "@BranchNo".
            Str = "Select * From Docno Where BranchNo = " & If(myDatabasetype = 0, "?", "@BranchNo")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Str
                .Connection = myConn
                ' The command object is shared form state, so parameters left from an earlier call
                ' are cleared before the single branch parameter is added.
                .Parameters.Clear()
                .Parameters.AddWithValue("@BranchNo", myBranchNo)
                mySqldr = .ExecuteReader
            End With
            ' Read moves to the first row when one exists. Only that row is used, even if the
            ' branch matches several rows.
            mySqldr.Read()
            ' When the branch has no Docno row, no control is touched and the form keeps its
            ' previous values.
            If mySqldr.HasRows = True Then
                ' Fields are assigned one after another. If a conversion throws partway, the
                ' controls above it are already updated and those below keep their old values.
                TxtArcoderef.Text = mySqldr.Item("Arcoderef")
                TxtArcoderun.Value = mySqldr.Item("Arcoderun")
                TxtApcoderef.Text = mySqldr.Item("Apcoderef")
                TxtApcoderun.Value = mySqldr.Item("Apcoderun")
                TxtStcoderef.Text = mySqldr.Item("Stcoderef")
                TxtStcoderun.Value = mySqldr.Item("Stcoderun")
                TxtPersoncoderef.Text = mySqldr.Item("Personcoderef")
                TxtPersoncoderun.Value = mySqldr.Item("Personcoderun")
                TxtProcoderef.Text = mySqldr.Item("Procoderef")
                TxtProcoderun.Value = mySqldr.Item("Procoderun")
                TxtApdepositdocref.Text = mySqldr.Item("Apdepositdocref")
                TxtApdepositdocrun.Value = mySqldr.Item("Apdepositdocrun")
                TxtArdepositdocref.Text = mySqldr.Item("Ardepositdocref")
                TxtArdepositdocrun.Value = mySqldr.Item("Ardepositdocrun")
                TxtPodocref.Text = mySqldr.Item("Podocref")
                TxtPodocrun.Value = mySqldr.Item("Podocrun")
                TxtRecvdocref.Text = mySqldr.Item("Recvdocref")
                TxtRecvdocrun.Value = mySqldr.Item("Recvdocrun")
                TxtPresaledocref.Text = mySqldr.Item("Presaledocref")
                TxtPresaledocrun.Value = mySqldr.Item("Presaledocrun")
                TxtSaledocref.Text = mySqldr.Item("Saledocref")
                TxtSaledocrun.Value = mySqldr.Item("Saledocrun")
                TxtTempdocref.Text = mySqldr.Item("Tempdocref")
                TxtTempdocrun.Value = mySqldr.Item("Tempdocrun")
                TxtTaxdocref.Text = mySqldr.Item("Taxdocref")
                TxtTaxdocrun.Value = mySqldr.Item("Taxdocrun")
                TxtArpaydocref.Text = mySqldr.Item("Arpaydocref")
                TxtArpaydocrun.Value = mySqldr.Item("Arpaydocrun")
                TxtAppaydocref.Text = mySqldr.Item("Appaydocref")
                TxtAppaydocrun.Value = mySqldr.Item("Appaydocrun")
                TxtArreducedocref.Text = mySqldr.Item("Arreducedocref")
                TxtArreducedocrun.Value = mySqldr.Item("Arreducedocrun")
                TxtApreducedocref.Text = mySqldr.Item("Apreducedocref")
                TxtApreducedocrun.Value = mySqldr.Item("Apreducedocrun")
                TxtAradddocref.Text = mySqldr.Item("Aradddocref")
                TxtAradddocrun.Value = mySqldr.Item("Aradddocrun")
                TxtApadddocref.Text = mySqldr.Item("Apadddocref")
                TxtApadddocrun.Value = mySqldr.Item("Apadddocrun")
                TxtRecvotherdocref.Text = mySqldr.Item("Recvotherdocref")
                TxtRecvotherdocrun.Value = mySqldr.Item("Recvotherdocrun")
                TxtOpendocref.Text = mySqldr.Item("Opendocref")
                TxtOpendocrun.Value = mySqldr.Item("Opendocrun")
                TxtTransferdocref.Text = mySqldr.Item("Transferdocref")
                TxtTransferdocrun.Value = mySqldr.Item("Transferdocrun")
                TxtSetdocref.Text = mySqldr.Item("Setdocref")
                TxtSetdocrun.Value = mySqldr.Item("Setdocrun")
                TxtArinvoicedocref.Text = mySqldr.Item("Arinvoicedocref")
                TxtArinvoicedocrun.Value = mySqldr.Item("Arinvoicedocrun")
                TxtTaxslipdocref.Text = mySqldr.Item("Taxslipdocref")
                TxtTaxslipdocrun.Value = mySqldr.Item("Taxslipdocrun")
                TxtUsercoderef.Text = mySqldr.Item("Usercoderef")
                TxtUsercoderun.Value = mySqldr.Item("Usercoderun")
                TxtHoldtaxdocref.Text = mySqldr.Item("Holdtaxdocref")
                TxtHoldtaxdocrun.Value = mySqldr.Item("Holdtaxdocrun")
            End If
            ' The reader is closed before the connection on the success path.
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            ' The error text is mErrorMsg followed by the exception message. The connection is
            ' then closed so the next call starts from a closed state.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
            Exit Sub
        End Try
    End Sub
#End Region
End Class
