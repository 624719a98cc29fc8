' Searches the Otherpayhead table on one column chosen by radio button, limited to a range of
' days, and shows the matching rows in the grid. A double-click on a row stores that row's Docno
' in the shared myFormParameterStrA and closes the form, so the caller reads the choice after the
' dialog ends. On load the form applies language text, resets the inputs, empties that slot and,
' when mySeekauto is "Y", searches at once. SeekData picks the connection, command and adapter
' classes from myDatabasetype and reuses the global myConn and myAdapter.
Imports DevExpress.XtraEditors
Public Class Frm_seekotherpay
    ''' <summary>
    ''' Default prefix put in front of exception text in search errors; SetLanguage replaces it when
    ''' the language file has a MSG line whose second field is ERR.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Private Sub Frm_seekotherpay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        ClearText()
        ' Emptied before any search, so a caller reading it after close sees "" unless a row was
        ' double-clicked.
        myFormParameterStrA = ""
        If mySeekauto = "Y" Then
            SeekData()
        End If
    End Sub
    Sub SetLanguage()
        ' The language file takes the form's name with an .ns extension under
        ' StartupPath\Language; without it the controls keep their designer text.
        Dim mFILE As String = Application.StartupPath + "\Language\" & Me.Name & ".ns"
        If Not IO.File.Exists(mFILE) Then Exit Sub
        Using MyReader As System.IO.StreamReader = System.IO.File.OpenText(mFILE)
            Dim mLINE As String = MyReader.ReadLine()
            Dim mHNDTYP As String
            While Not mLINE Is Nothing
                ' Field 0 of each comma-split line is a type code that decides which helper gets
                ' the whole field array.
                Dim mTEXT As String() = Split(mLINE, ",")
                mHNDTYP = Trim(mTEXT(0))
                If mHNDTYP = "LAB" Or mHNDTYP = "BTN" Or mHNDTYP = "CHB" Or mHNDTYP = "TOT" Or mHNDTYP = "GRB" Or mHNDTYP = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, mTEXT)
                End If
                If mHNDTYP = "RBT" Then
                    ShowLangRadio(Me, TabControl, mTEXT)
                End If
                If mHNDTYP = "CMB" Then
                    ShowLangCombo(Me, TabControl, mTEXT)
                End If
                If mHNDTYP = "FRM" Then
                    ShowLangForm(Me, mTEXT)
                End If
                If mHNDTYP = "TST" Or mHNDTYP = "TSP" Then
                    ShowLangToolStrip(Me, mTEXT)
                End If
                If mHNDTYP = "GRD" Then
                    ShowLangGrid(Me, GridView, mTEXT)
                End If
                If mHNDTYP = "MSG" Then
                    If mTEXT(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(mTEXT(1), mTEXT)
                    End If
                End If
                mLINE = MyReader.ReadLine()
                ' Reading stops at the first blank line, so entries after it are never applied;
                ' Trim turns the Nothing returned at end of file into "", which also ends the
                ' loop.
                If Trim(mLINE).Length = 0 Then Exit While
            End While
            MyReader.Close()
        End Using
    End Sub

    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles BtnSeek.Click
        SeekData()
    End Sub
    Private Sub SeekData()
        ' A new connection object replaces the global myConn on each search: 0 is OleDb, 1 is
        ' SqlClient, 2 is MySql.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim mStr As String = ""
        Dim myds As DataSet

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Dim mParam As String = "@Seek"
            ' OleDb binds "?" placeholders by position, so the "@Seek" name added later has no
            ' effect there; SqlClient and MySql match the parameter by name.
            If myDatabasetype = 0 Then mParam = "?"
            ' Percent signs on both sides make Like match the text anywhere in the column; an
            ' empty search box gives "%%", which matches every non-null value.
            Dim mSeekValue As String = "%" & TxtSeek.Text & "%"

            If RadioButton1.Checked = True Then
                mStr = "Select * From Otherpayhead Where Roomcode  Like " + mParam + " "
            End If
            If RadioButton2.Checked = True Then
                mStr = "Select * From Otherpayhead Where Arcarddoc Like " + mParam + " "
            End If
            If RadioButton3.Checked = True Then
                mStr = "Select * From Otherpayhead Where Docidcard  Like " + mParam + " "
            End If
            If RadioButton4.Checked = True Then
                mStr = "Select * From Otherpayhead Where Docname Like " + mParam + " "
            End If
            If RadioButton5.Checked = True Then
                mStr = "Select * From Otherpayhead Where Docno Like " + mParam + " "
            End If
            If RadioButton6.Checked = True Then
                mStr = "Select * From Otherpayhead Where Doccode  Like " + mParam + " "
            End If
            ' Between includes both end days, and ClearText sets both pickers to today, so the
            ' default search covers one day; the dates go in as literals formatted by SeekDate,
            ' not as parameters.
            mStr += " And Days Between " + SeekDate(TxtBeginday.DateTime.Date) + " And  " + SeekDate(TxtEndday.DateTime.Date) + " "
            mStr += " Order By Days,Payitem,Roomcode,Arcarddoc "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    Dim mOleCmd As New OleDb.OleDbCommand(mStr, myConn)
                    mOleCmd.Parameters.AddWithValue("@Seek", mSeekValue)
                    myAdapter.SelectCommand = mOleCmd
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    Dim mSqlCmd As New SqlClient.SqlCommand(mStr, myConn)
                    mSqlCmd.Parameters.AddWithValue("@Seek", mSeekValue)
                    myAdapter.SelectCommand = mSqlCmd
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    Dim mMyCmd As New MySql.Data.MySqlClient.MySqlCommand(mStr, myConn)
                    mMyCmd.Parameters.AddWithValue("@Seek", mSeekValue)
                    myAdapter.SelectCommand = mMyCmd
            End Select
            myds = New DataSet
            ' Each search fills a new DataSet and rebinds the grid, so earlier results are
            ' replaced, not added to.
            myAdapter.Fill(myds, "Otherpayhead")
            GridControl.DataSource = myds.Tables("Otherpayhead")
            myConn.Close()
        Catch ex As Exception
            ' The error prefix and the exception message are shown together, and the connection is
            ' closed in this path too.
            MessageBox.Show(mErrorMsg + ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    Private Sub ClearText()
        TxtSeek.Text = ""
        TxtBeginday.DateTime = DateTime.Now.Date
        TxtEndday.DateTime = DateTime.Now.Date
        RadioButton1.Checked = True
        TxtSeek.Focus()
    End Sub
    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub GridView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.DoubleClick
        If GridView.RowCount > 0 Then
            ' Only Docno is returned; with an empty grid the slot stays "" and the form closes
            ' anyway.
            myFormParameterStrA = CStr(GridView.GetFocusedRowCellValue("Docno"))
        End If
        Me.Close()
    End Sub

    Private Sub Frm_seekotherpay_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter and Down move focus forward and Up moves it back by sending Tab keystrokes; F4
        ' clears, F7 searches and F9 closes.
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F4 Then
            ClearText()
        ElseIf e.KeyCode = Keys.F7 Then
            SeekData()
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.Control And e.KeyCode = Keys.L Then
            ' Ctrl+L opens the language editor, except when myVersion is "SS".
            If myVersion = "SS" Then
                Exit Sub
            End If
            ' The shared result slot carries this form's name to Frm_language and is emptied
            ' again once that dialog closes.
            myFormParameterStrA = Me.Name
            Dim f As New Frm_language
            f.Location = New Point(myScreenX, myScreenY)
            f.ShowDialog()
            myFormParameterStrA = ""
        End If
    End Sub
    Private Sub Frm_seekotherpay_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter is marked handled here because KeyDown has already turned it into a Tab, so the
        ' focused control does not also act on it.
        If e.KeyChar = Chr(Keys.Return) Then
            e.Handled = True
        End If
    End Sub
End Class
