' Loads an insurance-money document into the form and sends the Save button to the add or edit
' routine. ShowInsuremoney picks a connection and command class from myDatabasetype, reads the
' Insuremoney row for a document number, then reads its linked Accdatahead row for the book
' fields. Both queries go through SqlParamName and AddSqlParam, so placeholders match the provider
' in use. Loading a row changes the form caption through SetMode. SaveData later reads that
' caption through ChkMode to decide between AddData and EditData.
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.SqlClient
Imports System.Data.OleDb

Partial Public Class Frm_insuremoney
    Inherits System.Windows.Forms.Form

    'Local Data

    Private Function SqlParamName(ByVal ParamName As String) As String
        ' Type 0 is the OleDb branch, and OleDb uses positional "?" markers. With that provider,
        ' parameters must be added in the same order as their markers appear in the SQL.
        If myDatabasetype = 0 Then Return "?"
        ' The SqlClient and MySQL branches bind by name, so "Docno" becomes "@Docno".
        Return "@" & ParamName
    End Function

    ''' <summary>
    ''' CreateParameter comes from the current myCmd, so the parameter's class always matches that
    ''' command's provider. It gets the same name that SqlParamName put into the SQL text.
    ''' </summary>
    Private Sub AddSqlParam(ByVal ParamName As String, ByVal ParamValue As Object)
        Dim Param As Object = myCmd.CreateParameter()
        Param.ParameterName = SqlParamName(ParamName)
        Param.Value = ParamValue
        myCmd.Parameters.Add(Param)
    End Sub

    Private Sub ShowInsuremoney(ByVal SeekDoc As String, _
                                ByVal SeekName As String)
        ' An empty document number does nothing: the form and mChkLoop stay unchanged.
        If SeekDoc.Length = 0 Then Exit Sub

        ' mChkLoop goes back to True only after a load finishes without an exception.
        mChkLoop = False

        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim SqlStr As String = ""

        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close
                End If
                .ConnectionString = myStrConn
                .Open
            End With

            SqlStr = "Select * From Insuremoney "
            SqlStr = SqlStr & " Where Docno=" & SqlParamName("Docno") & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = SqlStr
                .Connection = myConn
                .Parameters.Clear()
                AddSqlParam("Docno", SeekDoc)
                ' Only the first matching row is used, because Read is called just once.
                mySqldr = .ExecuteReader()
            End With


            mySqldr.Read()
            ' These totals stay zero when no row is found, so the two numeric boxes are cleared
            ' while the other fields keep their old values.
            Dim Recvinsure As Decimal = Decimal.Zero
            Dim Payinsure As Decimal = Decimal.Zero
            If mySqldr.HasRows = True Then
                ' This caption is what SaveData checks through ChkMode.
                Me.Text = SetMode(mFormtext, "Edit")
                TxtDocno.Text = mySqldr.Item("Docno")
                TxtDays.DateTime = mySqldr.Item("Days")
                TxtTimes.Time = mySqldr.Item("Times")
                TxtRoomcode.Text = mySqldr.Item("Roomcode")
                TxtArcarddoc.Text = mySqldr.Item("Arcarddoc")
                TxtDoccode.Text = mySqldr.Item("Doccode")
                TxtDoctitle.Text = mySqldr.Item("Doctitle")
                TxtDocname.Text = mySqldr.Item("Docname")
                TxtDocaddr1.Text = mySqldr.Item("Docaddr1")
                TxtDocaddr2.Text = mySqldr.Item("Docaddr2")
                TxtDoctel.Text = mySqldr.Item("Doctel")
                TxtDocemail.Text = mySqldr.Item("Docemail")
                TxtDocidcard.Text = mySqldr.Item("Docidcard")
                TxtDocbranchcode.Text = mySqldr.Item("Docbranchcode")
                Recvinsure = mySqldr.Item("Recvinsure")
                Payinsure = mySqldr.Item("Payinsure")
                TxtPart.Text = mySqldr.Item("Part")
                TxtComments.Text = mySqldr.Item("Comments")
                LbAcccode.Text = mySqldr.Item("Acccode")
                LbAccdes.Text = mySqldr.Item("Accdes")
                LbAcctype.Text = mySqldr.Item("Acctype")
                LbPaytype.Text = mySqldr.Item("Paytype")
                TxtRefdoc.Text = mySqldr.Item("Refdoc")
                ' The reader must be closed before the same connection and command run the second
                ' query.
                mySqldr.Close


                SqlStr = "Select * From Accdatahead "
                SqlStr = SqlStr & " Where Refdoc=" & SqlParamName("Refdoc") & " "
                ' The booking header is matched both by document number and by this form's Name.
                SqlStr = SqlStr & " And Frmsrc='" & Me.Name & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = SqlStr
                    .Connection = myConn
                    .Parameters.Clear()
                    AddSqlParam("Refdoc", TxtDocno.Text)
                    mySqldr = .ExecuteReader()
                End With


                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    LbBookcode.Text = mySqldr.Item("Bookcode")
                    LbBookdes.Text = mySqldr.Item("Bookdes")
                    LbBookname.Text = mySqldr.Item("Bookname")
                    LbBookacc.Text = mySqldr.Item("Bookacc")
                Else
                    LbBookcode.Text = ""
                    LbBookdes.Text = ""
                    LbBookname.Text = ""
                    LbBookacc.Text = ""
                End If
                mySqldr.Close
            End If

            ' This close covers the case where no Insuremoney row was found.
            mySqldr.Close
            TxtRecvinsure.Value = Recvinsure
            TxtPayinsure.Value = Payinsure
            myConn.Close()

            mChkLoop = True

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, _
                            MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub


    Private Sub ToolStripSave_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) _
                                    Handles ToolStripSave.Click
        Call SaveData()
    End Sub

    Private Sub SaveData()
        ' Saving is blocked only when both the add and edit rights are "N".
        If mCanadd = "N" And mCanedit = "N" Then Exit Sub

        ' For example, after ShowInsuremoney loads a row, the caption is set with "Edit", so this
        ' test sends Save to EditData.
        If ChkMode(Me.Text) = "A" Then
            Call AddData()
        Else
            Call EditData()
        End If
    End Sub

End Class
