' Looks up a person by code and shows their code, title and name in three text boxes, and
' refreshes the electricity view for a chosen year and month. The connection, command and reader
' are form-level fields reused by both routines. `myDatabasetype` chooses the OleDb, SQL Server or
' MySQL classes. The command is built through its provider-neutral members, so one query path
' serves all three.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Partial Public Class Frm_electricmeter
    Inherits System.Windows.Forms.Form

    Private Sub ShowPersoncode(ByVal SeekCode As String)
        Dim FromDs As DataSet
        Dim TotalRecord As Integer
        Dim strSql As String
        Dim strFilter As String
        Dim iCount As Integer
        Dim strSqlBuilding As String
        Dim OleDrBuilding As OleDbDataReader
        Dim SqlDrBuilding As SqlDataReader
        Dim MySqldrBuilding As MySqlDataReader
        Dim ex As Exception

        ' An empty code returns before any connection is created or opened.
        If SeekCode.Length() = 0 Then
            Return
        End If
        ' Check Connection Type
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        strSqlBuilding = ""
        strSql = ""
        strFilter = ""
        Try
            With myConn
                ' The connection string can only be assigned while the connection is closed.
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            ' OleDb matches placeholders by position through "?", while the other two providers
            ' bind by the "@Personcode" name.
            strSqlBuilding = "Select * From Personcode Where Personcode=" & If(myDatabasetype = 0, "?", "@Personcode")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSqlBuilding
                .Connection = myConn
                ' Late binding through Object lets the same parameter code run against whichever
                ' command type was created above.
                Dim SeekParam As Object = .CreateParameter()
                SeekParam.ParameterName = "@Personcode"
                SeekParam.Value = SeekCode
                .Parameters.Add(SeekParam)
                mySqldr = .ExecuteReader()
            End With
            mySqldr.Read()
            ' Only the first matching row is shown; with no match, the text boxes keep their
            ' previous values.
            If mySqldr.HasRows() = True Then
                TxtPersoncode.Text = mySqldr.Item("Personcode")
                TxtPersontitle.Text = mySqldr.Item("Persontitle").ToString()
                TxtPersonname.Text = mySqldr.Item("Personname").ToString()
            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    Private Sub BtnSeekelectric_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekelectric.Click
        ' The first two characters of the month text are joined to the year; month "03 ..." gives
        ' the year followed by "-03".
        ShowElectricRefresh(TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
    End Sub

End Class
