' Prints or opens the report designer for the record whose code is in TxtArcode, fills that code
' from a running number, manages the picture box, and adds, removes and edits rows in the two
' detail grids. PrintData and Rundoc both pick connection, command and adapter classes from
' myDatabasetype (0 OleDb, 1 SQL Server, 2 MySQL). They reuse the shared myConn, myCmd, myAdapter
' and mySqldr fields and set up and open the connection on each call. Grid row edits hold mChkLoop
' False while they run and set it back to True afterwards. While GridView has focus, the form's
' KeyPreview is off and the grid's own KeyDown handler runs the same function-key shortcuts.
Imports System.IO
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraEditors
Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report

Partial Public Class Frm_arcode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Mode "P" shows the report and needs print rights; any other value opens the Stimulsoft
    ''' designer and needs design rights, and either check exits silently when the right is "N".
    ''' Three queries run on one connection. The view rows and car rows go into myData, which the
    ''' report receives. The base-table row goes into a separate set that is used only as a
    ''' fallback.
    ''' </summary>
    Private Sub PrintData(mChkprintdata As String)
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then
                Exit Sub
            End If
        Else
            If mCandesign = "N" Then
                Exit Sub
            End If
        End If
        ' Any myDatabasetype other than 0, 1 or 2 leaves myConn as it was from an earlier call.
        Select Case myDatabasetype
            Case 0 '-- Oledb
                myConn = New OleDb.OleDbConnection
            Case 1 '-- Sql
                myConn = New SqlClient.SqlConnection
            Case 2 '-- Mysql
                myConn = New MySqlConnection
        End Select
        Dim report As New StiReport
        Dim mReportName, mSQL As String
        Dim myData As DataSet
        Dim myRow As DataRow
        ' OleDb binds parameters by position, so its "?" placeholder still receives the value
        ' added below under the name "@Arcode"; SQL Server and MySQL bind by that name.
        Dim mArcodeParam As String = If(myDatabasetype = 0, "?", "@Arcode")
        mReportName = myReportPath & "\Rep_arcode.mrt"
        mSQL = ""
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                ' Closing first lets the connection string be reassigned if the shared connection
                ' was left open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mSQL = "Select * From View_arcode Where Arcode = " & mArcodeParam
            Select Case myDatabasetype
                Case 0 '-- Oledb
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mSQL, myConn)
                Case 1 '-- Sql
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mSQL, myConn)
                Case 2 '-- Mysql
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mSQL, myConn)
            End Select
            ' Each query builds a new adapter and command, so the same parameter has to be added
            ' again every time.
            myAdapter.SelectCommand.Parameters.AddWithValue("@Arcode", TxtArcode.Text)
            myData = New DataSet
            myAdapter.Fill(myData, "View_arcode")
            mSQL = "Select * From View_arcar Where Arcode = " & mArcodeParam
            Select Case myDatabasetype
                Case 0 '-- Oledb
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mSQL, myConn)
                Case 1 '-- Sql
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mSQL, myConn)
                Case 2 '-- Mysql
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mSQL, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Arcode", TxtArcode.Text)
            myAdapter.Fill(myData, "View_arcar")
            'row master
            mSQL = "Select * From Arcode Where Arcode = " & mArcodeParam
            Select Case myDatabasetype
                Case 0 '-- Oledb
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mSQL, myConn)
                Case 1 '-- Sql
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mSQL, myConn)
                Case 2 '-- Mysql
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mSQL, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Arcode", TxtArcode.Text)
            Dim myds As New DataSet
            myAdapter.Fill(myds, "Arcode")

            ' When the view yields no row for the code but the base table has one, the listed
            ' columns are copied into a new view row so the report still has a master record. For
            ' example, a code present only in Arcode gives View_arcode one row built from the
            ' Arcode row.
            If myData.Tables("View_arcode").Rows.Count = 0 Then
                If myds.Tables("Arcode").Rows.Count > 0 Then
                    myRow = myData.Tables("View_arcode").NewRow
                    myRow("Arcode") = myds.Tables("Arcode").Rows(0).Item("Arcode")
                    myRow("Artitle") = myds.Tables("Arcode").Rows(0).Item("Artitle")
                    myRow("Arname") = myds.Tables("Arcode").Rows(0).Item("Arname")
                    myRow("Arnickname") = myds.Tables("Arcode").Rows(0).Item("Arnickname")
                    myRow("Araddr1") = myds.Tables("Arcode").Rows(0).Item("Araddr1")
                    myRow("Araddr2") = myds.Tables("Arcode").Rows(0).Item("Araddr2")
                    myRow("Artel") = myds.Tables("Arcode").Rows(0).Item("Artel")
                    myRow("Arfax") = myds.Tables("Arcode").Rows(0).Item("Arfax")
                    myRow("Aremail") = myds.Tables("Arcode").Rows(0).Item("Aremail")
                    myRow("Arwebsite") = myds.Tables("Arcode").Rows(0).Item("Arwebsite")
                    myRow("Argroupcode") = myds.Tables("Arcode").Rows(0).Item("Argroupcode")
                    myRow("Nationcode") = myds.Tables("Arcode").Rows(0).Item("Nationcode")
                    myRow("Occcode") = myds.Tables("Arcode").Rows(0).Item("Occcode")
                    myRow("Arbirthday") = myds.Tables("Arcode").Rows(0).Item("Arbirthday")
                    myRow("Aridcard") = myds.Tables("Arcode").Rows(0).Item("Aridcard")
                    myRow("Arvisa") = myds.Tables("Arcode").Rows(0).Item("Arvisa")
                    myRow("Arpassport") = myds.Tables("Arcode").Rows(0).Item("Arpassport")
                    myRow("Arpicture") = myds.Tables("Arcode").Rows(0).Item("Arpicture")
                    myRow("Arlevel") = myds.Tables("Arcode").Rows(0).Item("Arlevel")
                    myRow("Comments") = myds.Tables("Arcode").Rows(0).Item("Comments")
                    myRow("Usercode") = myds.Tables("Arcode").Rows(0).Item("Usercode")
                    myRow("Username") = myds.Tables("Arcode").Rows(0).Item("Username")
                    myData.Tables("View_arcode").Rows.Add(myRow)
                End If
            End If


            ' Only print mode stops on no data, showing mNotFoundMsg. Design mode goes on and
            ' opens the designer with an empty master table.
            If mChkprintdata = "P" Then
                If myData.Tables("View_arcode").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    myConn.Close()
                    Exit Sub
                End If
            End If

            ' The template is compiled before the Companyname and Printname variables are set.
            ' myData is then registered, so the report's data sources can find the View_arcode and
            ' View_arcar tables by name.
            report.ScriptLanguage = StiReportLanguageType.VB
            report.Load(mReportName)
            report.Compile()
            report.Item("Companyname") = myCompanyName
            report.Item("Printname") = myUserName
            report.RegData(myData)

            If mChkprintdata = "P" Then
                report.Show()
            Else
                report.Design()
            End If
            ' The connection is also closed in Finally, so it gets closed on the error path and on
            ' the early not-found exit as well.
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Cancelling the dialog leaves FileName empty, because it is reset to "" at the end of each
    ''' call, so the picture stays as it was. The new image is assigned before the old one is
    ''' disposed, so the control never holds a disposed image. mPathfile keeps the chosen path.
    ''' </summary>
    Private Sub BtnOpenFile_Click(sender As Object, e As EventArgs) Handles BtnOpenFile.Click
        OpenFileDialog.Filter = "Jpg files (*.jpg)|*.jpg|Png files (*.png)|*.png|Bitmap files(*.bmp)|*.bmp|Gif files(*.gif)|*.gif|All files (*.*)|*.*"
        OpenFileDialog.FilterIndex = 1
        OpenFileDialog.ShowDialog()
        mPathfile = OpenFileDialog.FileName
        If mPathfile.Length > 0 Then
            Dim mOldImage As Image = Picture.Image
            Picture.Image = Image.FromFile(mPathfile)
            If mOldImage IsNot Nothing Then mOldImage.Dispose()
        End If
        OpenFileDialog.FileName = ""
    End Sub

    ''' <summary>
    ''' Does nothing when there is no picture or when the user answers No. Otherwise it detaches and
    ''' disposes the image and empties mPathfile.
    ''' </summary>
    Private Sub BtnClearImg_Click(sender As Object, e As EventArgs) Handles BtnClearImg.Click
        If Picture.Image Is Nothing Then
            Exit Sub
        End If
        If MessageBox.Show(mDeletePicture, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Dim mOldImage As Image = Picture.Image
        Picture.Image = Nothing
        If mOldImage IsNot Nothing Then mOldImage.Dispose()
        mPathfile = ""
    End Sub


    ''' <summary>
    ''' Switches the title to Add mode and sets mChkrundoc to "Y" before asking Rundoc for the next
    ''' code.
    ''' </summary>
    Private Sub BtnRundoc_Click(sender As Object, e As EventArgs) Handles BtnRundoc.Click
        Text = SetMode(mFormtext, "Add")
        mChkrundoc = "Y"
        Rundoc()

    End Sub

    ''' <summary>
    ''' Skipped when myRunDoc is "N". Reads the first row of Docno and sets TxtArcode to its trimmed
    ''' Arcoderef prefix followed by RunDigit of Arcoderun plus one. For example, Arcoderun 41
    ''' passes 42 to RunDigit. Docno is only read here, not updated.
    ''' </summary>
    Private Sub Rundoc()
        If myRunDoc = "N" Then Exit Sub
        Select Case myDatabasetype
            Case 0 '-- Oledb
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1 '-- Sql
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2 '-- Mysql
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim mSQL As String
        mSQL = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mSQL = "Select * From Docno"
            With myCmd
                .CommandType = Data.CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' HasRows is true when the query returned any row, and in that case the preceding Read
            ' has positioned the reader on the first one.
            If mySqldr.HasRows = True Then
                TxtArcode.Text = Trim(mySqldr.Item("Arcoderef")) & RunDigit(CInt(mySqldr.Item("Arcoderun") + 1))
            End If
            mySqldr.Read()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sets defaults on a new row: Items 0 and empty strings for the Contract columns. The second
    ''' AddNewRow moves focus to another new row, which DeleteRow removes, leaving the filled row in
    ''' the grid.
    ''' </summary>
    Private Sub BtnAddItem_Click(sender As Object, e As EventArgs) Handles BtnAddItem.Click
        mChkLoop = False
        GridView.AddNewRow()
        GridView.SetFocusedRowCellValue(GridView.Columns("Items"), 0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Contractidcard"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Contracttitle"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Contractname"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Contractrelation"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Contractaddr1"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Contractaddr2"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Contracttel"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Contractemail"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Contractcomment"), "")
        GridView.AddNewRow()
        GridView.DeleteRow(GridView.FocusedRowHandle)
        mChkLoop = True
    End Sub

    ''' <summary>
    ''' Deletes the focused row only when the grid has rows, with mChkLoop held False for the
    ''' duration as in the add handler.
    ''' </summary>
    Private Sub BtnRemoveItem_Click(sender As Object, e As EventArgs) Handles BtnRemoveItem.Click
        mChkLoop = False
        If GridView.RowCount > 0 Then
            GridView.DeleteRow(GridView.FocusedRowHandle)
        End If
        mChkLoop = True
    End Sub

    ''' <summary>
    ''' Turning KeyPreview off while GridView has focus stops the form from seeing keys first.
    ''' GridView_KeyDown then handles the shortcuts itself, and LostFocus turns preview back on.
    ''' </summary>
    Private Sub GridView_GotFocus(sender As Object, e As EventArgs) Handles GridView.GotFocus
        KeyPreview = False
    End Sub

    Private Sub GridView_LostFocus(sender As Object, e As EventArgs) Handles GridView.LostFocus
        KeyPreview = True
    End Sub

    ''' <summary>
    ''' F2 saves, F3 deletes, F4 clears, F5 prints, F6 opens the designer, F9 closes the form and
    ''' F12 switches mode through SwitchMode. Because = binds tighter than And, the Ctrl test reads
    ''' as e.Control And (KeyCode = L). That combination opens Frm_language at the stored screen
    ''' position with the form's Name passed in myFormParameterStrA, unless myVersion is "SS".
    ''' </summary>
    Private Sub GridView_KeyDown(sender As Object, e As KeyEventArgs) Handles GridView.KeyDown
        If e.KeyCode = Keys.F2 Then
            SaveData()
        End If
        If e.KeyCode = Keys.F3 Then
            DeleteData()
        End If
        If e.KeyCode = Keys.F4 Then
            ClearText()
        End If
        If e.KeyCode = Keys.F5 Then
            PrintData("P")
        End If
        If e.KeyCode = Keys.F6 Then
            PrintData("D")
        End If
        If e.KeyCode = Keys.F9 Then
            Close()
        End If
        If e.KeyCode = Keys.F12 Then
            Text = SwitchMode(Text)
        End If
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Name
                Dim frm As New Frm_language
                frm.Location = New Point(myScreenX, myScreenY)
                frm.ShowDialog()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same commit pattern as BtnAddItem_Click for the car grid, with Cartype defaulting
    ''' to "1" and Items to 0.
    ''' </summary>
    Private Sub BtnAdditemcar_Click(sender As Object, e As EventArgs) Handles BtnAdditemcar.Click
        mChkLoop = False
        GridViewCar.AddNewRow()
        GridViewCar.SetFocusedRowCellValue(GridViewCar.Columns("Items"), 0)
        GridViewCar.SetFocusedRowCellValue(GridViewCar.Columns("Cartype"), "1")
        GridViewCar.SetFocusedRowCellValue(GridViewCar.Columns("Carregno"), "")
        GridViewCar.SetFocusedRowCellValue(GridViewCar.Columns("Carbrand"), "")
        GridViewCar.SetFocusedRowCellValue(GridViewCar.Columns("Carclass"), "")
        GridViewCar.SetFocusedRowCellValue(GridViewCar.Columns("Carcolor"), "")
        GridViewCar.SetFocusedRowCellValue(GridViewCar.Columns("Caroccupant"), "")
        GridViewCar.SetFocusedRowCellValue(GridViewCar.Columns("Cardocref"), "")
        GridViewCar.SetFocusedRowCellValue(GridViewCar.Columns("Cardocpath"), "")
        GridViewCar.AddNewRow()
        GridViewCar.DeleteRow(GridViewCar.FocusedRowHandle)
        mChkLoop = True
    End Sub

    ''' <summary>
    ''' Removes the focused car row only when GridViewCar has rows, with mChkLoop held False
    ''' meanwhile.
    ''' </summary>
    Private Sub BtnDeleteitemcar_Click(sender As Object, e As EventArgs) Handles BtnDeleteitemcar.Click
        mChkLoop = False
        If GridViewCar.RowCount > 0 Then
            GridViewCar.DeleteRow(GridViewCar.FocusedRowHandle)
        End If
        mChkLoop = True
    End Sub

    ''' <summary>
    ''' Puts the picked file's bare name in Cardocref and its full path in Cardocpath on the focused
    ''' car row. A cancelled dialog changes nothing, because FileName was emptied after its previous
    ''' use.
    ''' </summary>
    Private Sub RpCardocpath_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpCardocpath.ButtonClick
        OpenFileDialog.Filter = "All files (*.*)|*.*"
        OpenFileDialog.FilterIndex = 1
        OpenFileDialog.ShowDialog()
        If OpenFileDialog.FileName.Length > 0 Then
            GridViewCar.SetFocusedRowCellValue(GridViewCar.Columns("Cardocref"), Path.GetFileName(OpenFileDialog.FileName))
            GridViewCar.SetFocusedRowCellValue(GridViewCar.Columns("Cardocpath"), OpenFileDialog.FileName)
        End If
        OpenFileDialog.FileName = ""
    End Sub


End Class
