' Lets the user search the application's form names and their descriptions, then pick one, which
' is handed back through the shared variable myFormParameterStrA. On load the form applies its
' language file, resets that variable and, when mySeekauto is "Y", searches at once. SeekData
' queries the Permission table to get a table with Formnames and Formdes columns, appends one row
' per line of Formlist.ns, and binds a filtered view of it to the grid. Double-clicking a row
' stores its form name and closes the form; keyboard shortcuts mirror the toolbar.
Imports System.IO
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Public Class Frm_seekpermission

    ''' <summary>
    ''' Default prefix shown before exception text in SeekData; SetLanguage replaces it when the
    ''' language file has a MSG line with subtype ERR.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "

    Private Sub Frm_seekpermission_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()

        ClearText()
        ' Clears the return value so that closing without double-clicking a row hands back an
        ' empty string.
        myFormParameterStrA = ""

        If mySeekauto = "Y" Then
            SeekData(TxtSeek.Text)
        End If
    End Sub

    Sub SetLanguage()
        '/// OPEN FILE
        Dim mFilename As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        ' Without a language file for this form, the designer captions stay as they are.
        If Not System.IO.File.Exists(mFilename) Then Exit Sub

        Dim mReader As StreamReader = File.OpenText(mFilename)
        Try
            Dim mBuff As String = mReader.ReadLine
            While Not mBuff Is Nothing
                Dim mSplit() As String
                Dim mCode As String

                ' Each line is comma-separated and the first field selects which helper applies
                ' it, so a caption containing a comma is split across fields.
                mSplit = Split(mBuff, ",")
                '/// SPLIT WORD
                mCode = Trim(mSplit(0))

                If mCode = "LAB" _
                    Or mCode = "BTN" _
                    Or mCode = "CHB" _
                    Or mCode = "TOT" _
                    Or mCode = "GRB" _
                    Or mCode = "TAB" _
                Then
                    ShowLangText(Me, TabControl, ToolTip, mSplit)
                End If

                '/// RADIO BUTTON
                If mCode = "RBT" Then
                    ShowLangRadio(Me, TabControl, mSplit)
                End If

                '/// COMBO BOX
                If mCode = "CMB" Then
                    ShowLangCombo(Me, TabControl, mSplit)
                End If

                '/// FORM
                If mCode = "FRM" Then
                    ShowLangForm(Me, mSplit)
                End If

                '/// TOOL STRIP
                If mCode = "TST" _
                Or mCode = "TSP" _
                Then
                    ShowLangToolStrip(Me, mSplit)
                End If

                '/// GRID
                If mCode = "GRD" Then
                    ShowLangGrid(Me, GridView, mSplit)
                End If

                '/// MSG
                If mCode = "MSG" Then
                    If mSplit(1) = "ERR" Then
                        ' Only the ERR subtype is used; other MSG subtypes are read and ignored.
                        mErrorMsg = ShowLangMSG(mSplit(1), mSplit)
                    End If
                End If

                '/// NEXT LINE
                mBuff = mReader.ReadLine
                ' Reading stops at the first blank line, so lines after it are never applied. At
                ' end of file ReadLine returns Nothing, which Trim turns into an empty string, so
                ' the loop also ends there.
                If Trim(mBuff).Length = 0 Then Exit While
            End While
            '/// CLOSE FILE
            mReader.Close()

        Finally
            If Not mReader Is Nothing Then mReader.Dispose()
        End Try
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        SeekData(TxtSeek.Text)
    End Sub

    Private Sub SeekData(ByRef mSeek As String)

        '/// Open File Setup
        Dim mFilename As String = Application.StartupPath & "\Language\Formlist.ns"
        If Not System.IO.File.Exists(mFilename) Then Exit Sub

        Try
            Dim mSqlCmd As String = ""
            Dim myDset As DataSet
            ' The reader is opened before the inner Try, so if the query or Fill throws, the
            ' Finally still disposes it before the outer Catch shows the error.
            Dim mReader As StreamReader = File.OpenText(mFilename)
            Try
                ' The query's only job here is to give the table its Formnames and Formdes
                ' columns. The visible list is built from the rows appended from Formlist.ns
                ' below.
                mSqlCmd = "Select Formname As Formnames,Formtext As Formdes From Permission Where Usercode='Blank'"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mSqlCmd, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mSqlCmd, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mSqlCmd, myConn)
                End Select

                myDset = New DataSet
                myAdapter.Fill(myDset, "Permission")


                '/// GET TEXT IN FILE
                Dim mBuff As String = mReader.ReadLine
                While Not mBuff Is Nothing
                    Dim mSplit() As String
                    Dim mFormname As String

                    mSplit = Split(mBuff, ",")

                    '/// ชื่อฟอร์ม
                    mFormname = Trim(mSplit(0))

                    '/// ข้อความ
                    Dim mFormdesc As String = ""
                    ' The description column follows myLanguage: for the line "FrmA,a,b,c", TH
                    ' gives "a", EN gives "b" and OT gives "c". Any other language leaves the
                    ' description empty, and a line with too few fields raises an error that the
                    ' outer Catch reports.
                    If myLanguage = "TH" Then mFormdesc = Trim(mSplit(1))
                    If myLanguage = "EN" Then mFormdesc = Trim(mSplit(2))
                    If myLanguage = "OT" Then mFormdesc = Trim(mSplit(3))

                    '/// IMPORT DATA
                    Dim mDatarow As DataRow
                    mDatarow = myDset.Tables("Permission").NewRow
                    mDatarow("Formnames") = mFormname
                    mDatarow("Formdes") = mFormdesc
                    myDset.Tables("Permission").Rows.Add(mDatarow)

                    '/// NEXT LINE
                    mBuff = mReader.ReadLine
                    If Trim(mBuff).Length = 0 Then Exit While
                End While
                '/// CLOSE FILE
                mReader.Close()

            Finally
                If Not mReader Is Nothing Then mReader.Dispose()
            End Try

            Dim mView As DataView = myDset.Tables("Permission").DefaultView
            ' Single quotes are doubled so the search text stays inside the RowFilter string
            ' literals, for example O'Neil becomes O''Neil.
            Dim mSeekText As String = Replace(mSeek, "'", "''")

            If RadioButton1.Checked = True Then
                ' Starts-with match on name or description: searching "Frm" gives "Formnames LIKE
                ' 'Frm%' Or Formdes LIKE 'Frm%'". The next two options are ends-with and contains.
                mView.RowFilter = "Formnames LIKE '" & mSeekText & "%' " _
                                & "Or Formdes LIKE '" & mSeekText & "%' "
            End If
            If RadioButton2.Checked = True Then
                mView.RowFilter = "Formnames LIKE '%" & mSeekText & "' " _
                                           & "Or Formdes LIKE '%" & mSeekText & "'"
            End If
            If RadioButton3.Checked = True Then
                mView.RowFilter = "Formnames LIKE '%" & mSeekText & "%' " _
                               & "Or Formdes LIKE '%" & mSeekText & "%'"
            End If
            If RadioButton4.Checked = True Then
                ' Exact match checks the form name only, not the description.
                mView.RowFilter = "Formnames = '" & mSeekText & "'"
            End If
            GridControl.DataSource = mView

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, _
                "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            myConn.Close()
            Exit Sub

        End Try
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        '/// CLEAR TEXT
        ClearText()
    End Sub

    Private Sub ClearText()
        TxtSeek.Text = ""
        RadioButton1.Checked = True
        TxtSeek.Focus()

    End Sub

    Private Sub GridView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.DoubleClick
        If GridView.RowCount > 0 Then
            ' The focused row's form name becomes the result. With an empty grid the result stays
            ' as set on load.
            myFormParameterStrA = GridView.GetFocusedRowCellValue("Formnames")
        End If
        Me.Close()
    End Sub

    Private Sub Frm_seekpermission_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter and Down move focus forward and Up moves it back (Shift+Tab), so the keyboard
            ' can step through the fields.
            SendKeys.SendWait("{Tab}")

        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")

        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")

        ElseIf e.KeyCode = Keys.F4 Then
            ClearText()

        ElseIf e.KeyCode = Keys.F7 Then
            SeekData(TxtSeek.Text)

        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()

        ElseIf e.Control And e.KeyCode = Keys.L Then
            ' Ctrl+L opens the language editor for this form, except when myVersion is "SS". The
            ' form name is passed in myFormParameterStrA and cleared after the dialog closes, so
            ' it is not mistaken for a chosen row.
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim newForm As New Frm_language
                newForm.Location = New Point(myScreenX, myScreenY)
                newForm.ShowDialog()
                myFormParameterStrA = ""
            End If

        End If
    End Sub

    Private Sub Frm_seekpermission_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            ' KeyDown has already turned Enter into a Tab, so the Enter character is marked
            ' handled and does not reach the focused control.
            e.Handled = True
        End If
    End Sub

End Class
