' Loads calculated card heads for one year-month into the main grid and the clicked head's detail
' lines into a second grid, using OleDb, SQL Server or MySQL classes chosen by myDatabasetype.
' ShowPayitem builds a filtered query whose values go through SqlParam, fills the head grid, then
' rebinds the detail grid to a fixed Docno literal so it is reset. Clicking a head row passes its
' Docno to ShowDetail. Both loaders replace the shared myConn and myAdapter fields, open and close
' the connection themselves, and show any error in a message box.
Imports System
Imports System.Data
Imports System.Windows.Forms
Imports DevExpress.XtraGrid                         '<---เพิ่ม
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class Frm_calccard
    Inherits System.Windows.Forms.Form

    Private Sub ComboMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboMonth.SelectedIndexChanged
        ' Reloads the heads for the newly chosen month, keeping the current search text as the
        ' filter.
        ShowPayitem(TxtDes.Text)
    End Sub

    Private Function SqlParam(ByVal mParams As List(Of Object), ByVal mValue As Object) As String
        mParams.Add(mValue)
        If myDatabasetype = 0 Then Return "?"
        Return "@p" & (mParams.Count - 1).ToString
    End Function

    Private Sub ShowPayitem(ByVal mSeekcode As String)

        ' A new connection object replaces the shared myConn on every reload.
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection
            Case 1 : myConn = New SqlClient.SqlConnection
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Dim mSql As String = "", i As Integer, mfields As Integer
        Dim mParams As New List(Of Object)

        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mSql = " SELECT     Calccardhead.*, Arcardhead.Cardstatus "
            mSql &= " FROM (Arcardhead INNER JOIN "
            mSql &= "  Calccardhead ON Arcardhead.Arcarddoc = Calccardhead.Arcarddoc) "
            ' The Payitem key is the year text, a dash, then the first two characters of the month
            ' item. The month items must therefore begin with a two-character month number.
            mSql &= " Where Calccardhead.Payitem=" & SqlParam(mParams, TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2)) & " "
            ' With empty search text the whole Like block is skipped. Otherwise the same "%text%"
            ' value is added once per column, seven parameters in all, because positional "?"
            ' placeholders cannot be reused.
            If mSeekcode <> "" Then
                mSql &= " And (Calccardhead.Docno Like " & SqlParam(mParams, "%" & mSeekcode & "%") & " Or Calccardhead.Arcarddoc Like " & SqlParam(mParams, "%" & mSeekcode & "%") & " "
                mSql &= " Or Calccardhead.Roomcode Like " & SqlParam(mParams, "%" & mSeekcode & "%") & " Or Calccardhead.Roomname Like " & SqlParam(mParams, "%" & mSeekcode & "%") & " "
                mSql &= " Or Calccardhead.Docname Like " & SqlParam(mParams, "%" & mSeekcode & "%") & " Or Calccardhead.Doctel Like " & SqlParam(mParams, "%" & mSeekcode & "%") & " "
                mSql &= " Or Calccardhead.Docidcard Like " & SqlParam(mParams, "%" & mSeekcode & "%") & " ) "
            End If

            ' Only heads whose own status and whose card's status are both 'N' are listed.
            mSql &= " And Calccardhead.Calccardstatus='N' "
            mSql &= " And Arcardhead.Cardstatus='N' "
            mSql &= " Order by Calccardhead.Roomcode "

            Select Case myDatabasetype
                Case 0 : myAdapter = New System.Data.OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New System.Data.OleDb.OleDbCommand(mSql, myConn)
                Case 1 : myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                Case 2 : myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
            End Select

            ' Names "@p0", "@p1" and so on match what SqlParam returned. Under OleDb the names are
            ' not used and only the order of adding matters.
            For i = 0 To mParams.Count - 1
                myAdapter.SelectCommand.Parameters.AddWithValue("@p" & i.ToString, mParams(i))
            Next

            Dim myDataset As New DataSet
            myAdapter.Fill(myDataset, "Calccardhead")

            ' The grid binds to the table named in Fill, so the name here must match the one
            ' passed to Fill.
            GridControl.DataSource = myDataset.Tables("Calccardhead")

            ' This literal Docno rebinds the detail grid after each head reload, so detail lines
            ' from the previously clicked head are not left on screen.
            mSql = "Select * From Calccarddetail Where Docno='XXXXBLANK' "

            Select Case myDatabasetype
                Case 0 : myAdapter = New System.Data.OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New System.Data.OleDb.OleDbCommand(mSql, myConn)
                Case 1 : myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                Case 2 : myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
            End Select

            Dim myDataset2 As New DataSet
            myAdapter.Fill(myDataset2, "Calccarddetail")

            GridControldetail.DataSource = myDataset2.Tables("Calccarddetail")

            ' The Finally block closes the connection again, so it is released even when Fill
            ' throws.
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            myConn.Close()
        End Try

    End Sub

    Private Sub GridView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.Click
        ' Guards against an empty grid, where there is no focused row to read.
        If GridView.RowCount > 0 Then
            ' The focused row's Docno becomes the parameter value for the detail query.
            ShowDetail(GridView.GetFocusedRowCellValue("Docno"))
        End If
    End Sub

    Private Sub ShowDetail(ByVal mSeekcode As String)

        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection
            Case 1 : myConn = New SqlClient.SqlConnection
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Dim mSql As String = "", i As Integer, mfields As Integer
        Dim mParams As New List(Of Object)

        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Docno is the only value bound here, so under any database type the query has exactly
            ' one parameter.
            mSql = "Select * From Calccarddetail Where  Docno =" & SqlParam(mParams, mSeekcode) & " "
            ' Lines are shown in Items order, with Acccode breaking ties.
            mSql &= " Order by Items,Acccode "

            Select Case myDatabasetype
                Case 0 : myAdapter = New System.Data.OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New System.Data.OleDb.OleDbCommand(mSql, myConn)
                Case 1 : myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                Case 2 : myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
            End Select

            For i = 0 To mParams.Count - 1
                myAdapter.SelectCommand.Parameters.AddWithValue("@p" & i.ToString, mParams(i))
            Next

            Dim myDataset As New DataSet
            myAdapter.Fill(myDataset, "Calccarddetail")

            ' This replaces the detail grid contents set by ShowPayitem.
            GridControldetail.DataSource = myDataset.Tables("Calccarddetail")
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            myConn.Close()
        End Try

    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        ' The print and design buttons differ only in the code they pass to PrintData.
        PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub

End Class
