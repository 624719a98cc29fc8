' Looks up a person by code and shows water records for a chosen year and month. ShowPersoncode
' creates a connection and command for the provider that myDatabasetype selects (0 OleDb, 1 SQL
' Server, 2 MySQL), runs one parameterised query and copies the matching row into the person text
' boxes.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing

Partial Public Class Frm_watermeter
    Inherits System.Windows.Forms.Form

    Private Sub ShowPersoncode(ByVal SeekCode As String)
        If SeekCode.Length = 0 Then
            Exit Sub
        End If
        ' Any other myDatabasetype value keeps the connection and command objects the fields
        ' already hold.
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

        Dim mybuildingcode As Integer
        Dim mystrSql As String = ""
        Dim mybuildingname As String = ""
        Dim myflatcode As String = ""

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Dim myParamName As String = "@Personcode"
            ' OleDb matches parameters by position with "?", so the parameter name only matters
            ' for SQL Server and MySQL.
            If myDatabasetype = 0 Then myParamName = "?"
            mystrSql = "Select * From Personcode Where Personcode=" & myParamName
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mystrSql
                .Parameters.AddWithValue("@Personcode", SeekCode)
                .Connection = myConn
                mySqldr = .ExecuteReader()
            End With
            ' Only the first matching row is shown. With no match, the text boxes keep their
            ' previous values.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                TxtPersoncode.Text = mySqldr.Item("Personcode")
                TxtPersontitle.Text = mySqldr.Item("Persontitle")
                TxtPersonname.Text = mySqldr.Item("Personname")
            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub


    Private Sub BtnSeekWater_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekWater.Click
        ' The key is the year text, a hyphen and the first two characters of the month text, so
        ' month "07 July" gives the suffix "-07".
        ShowWaterRefresh(Me.TxtYear.Text + "-" + Mid(Me.ComboMonth.Text, 1, 2))
    End Sub


End Class
