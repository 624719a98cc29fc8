' Looks up an account row and a book row and copies their fields into labels on the
' insurance-money form. Each lookup builds the provider-specific connection and command from
' myDatabasetype (0 OleDb, 1 SQL Server client, 2 MySQL), opens it with myStrConn, runs a query
' and reads it through the shared mySqldr reader. Only the first row returned is shown. The
' add-book button opens a search dialog and, once it closes, passes the non-blank value left in
' myFormParameterStrA to the book lookup. Errors show mErrorMsg plus the exception text and close
' the connection.
Imports MySql.Data
Partial Public Class Frm_insuremoney
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' mType narrows accounts by Paytype only for "15" or "22"; any other value, including empty,
    ''' returns every account ordered by code.
    ''' </summary>
    Private Sub ShowAcccode(ByVal mType As String)
        ' The same Select Case appears in ShowBookcode, so a new database type has to be added in
        ' both places.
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

        Dim tsql As String = ""

        Dim mySqldra As OleDb.OleDbDataReader
        Dim mySqldrs As SqlClient.SqlDataReader
        Dim mySqldrm As MySqlClient.MySqlDataReader
        Dim myerror As Exception


        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If

                .ConnectionString = myStrConn
                .Open()
            End With

            tsql = "Select * From Acccode "
            ' For "15" the text becomes "Select * From Acccode  Where Paytype='15'  Order by
            ' Acccode ".
            If mType = "15" Then
                tsql = tsql & " Where Paytype='15' "
            ElseIf mType = "22" Then
                tsql = tsql & " Where Paytype='22' "
            End If
            tsql = tsql & " Order by Acccode "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = tsql
                .Connection = myConn
                ' The result goes into the shared mySqldr field rather than a local reader, so the
                ' provider-specific reader type does not matter here.
                mySqldr = .ExecuteReader()
            End With

            mySqldr.Read()
            ' When nothing matches, the labels keep their previous values, unlike ShowBookcode,
            ' which clears them.
            If mySqldr.HasRows = True Then

                LbAcccode.Text = mySqldr("Acccode")
                LbAccdes.Text = mySqldr("Accdes")
                LbAcctype.Text = mySqldr("Acctype")
                LbPaytype.Text = mySqldr("Paytype")

            End If

            mySqldr.Close()
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try

    End Sub

    Private Sub BtnAddbook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddbook.Click

        Dim frm As New Frm_seekbookcode

        frm.Location = New Point(myScreenX, myScreenY)
        ' The dialog is modal, so myFormParameterStrA is read only after the search form has
        ' closed.
        frm.ShowDialog(Me)

        ' The check trims, but the untrimmed value is what ShowBookcode receives.
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowBookcode(myFormParameterStrA)
        End If

    End Sub

    ''' <summary>
    ''' An empty SeekCode drops the filter, so the first book code in sort order is shown.
    ''' </summary>
    Private Sub ShowBookcode(ByVal SeekCode As String)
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

        Dim tsql As String = ""

        Dim mySqldra As OleDb.OleDbDataReader
        Dim mySqldrs As SqlClient.SqlDataReader
        Dim mySqldrm As MySqlClient.MySqlDataReader
        Dim myerror As Exception

        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If

                .ConnectionString = myStrConn
                .Open()
            End With

            tsql = "Select * From Bookcode "

            If SeekCode.Length > 0 Then
                ' OleDb binds by position with "?", while the other providers bind by name, so the
                ' one parameter named "@Bookcode" serves both forms.
                If myDatabasetype = 0 Then
                    tsql = tsql & " Where Bookcode=? "
                Else
                    tsql = tsql & " Where Bookcode=@Bookcode "
                End If
            End If
            tsql = tsql & " Order by Bookcode"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = tsql
                .Connection = myConn
                If SeekCode.Length > 0 Then
                    ' CreateParameter is late-bound through Object so one code path works for
                    ' every provider's parameter type.
                    Dim prm As Object = .CreateParameter()
                    prm.ParameterName = "@Bookcode"
                    prm.Value = SeekCode
                    .Parameters.Add(prm)
                End If
                mySqldr = .ExecuteReader()
            End With

            mySqldr.Read()
            If mySqldr.HasRows = True Then

                LbBookcode.Text = mySqldr("Bookcode")
                LbBookdes.Text = mySqldr("Bookdes")
                LbBookname.Text = mySqldr("Bookname")
                LbBookacc.Text = mySqldr("Bookacc")
            Else
                ' When the code is not found, the labels are cleared so stale book details are not
                ' left showing.
                LbBookcode.Text = ""
                LbBookdes.Text = ""
                LbBookname.Text = ""
                LbBookacc.Text = ""
            End If

            mySqldr.Close()
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try

    End Sub
End Class
