Imports MySql.Data.MySqlClient
Public Class Frm_showanalysis
    ''' <summary>
    ''' Default prefix for every error box in this form; a language-file line whose first two fields
    ''' are MSG and ERR replaces it, and the exception message is appended after it.
    ''' </summary>
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "

    Private Sub Frm_showanalysis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call CreateLanguageFileWithGrid(Me, Me.TabControl, Me.GridControl)

        Call SetLanguage()

        'ใส่ปีปัจุบัน
        Me.TxtSaleyear.Text = Year(Now)
        Me.TxtYearprofit.Text = Year(Now)

        Dim myYear As Integer = Date.Now.Year
        Me.TxtSaleyear.Text = CStr(myYear)
        Me.TxtYearprofit.Text = CStr(myYear)
        ' The Thai display year is the Gregorian year plus 543; the check against 2500 only adds
        ' the offset to a value that is still Gregorian.
        If myLanguage = "TH" Then
            If myYear < 2500 Then
                Me.TxtSaleyear.Text = CStr(myYear + 543)
                Me.TxtYearprofit.Text = CStr(myYear + 543)
            End If
        End If

        ' The combo needs at least one item here, or this assignment throws; GenRoomAnalysis below
        ' reads the first three characters of the selected text as its status filter.
        Me.ComboRoomstatus.SelectedIndex = 0
        Cursor.Current = Cursors.WaitCursor
        ' Load runs GenChartSaleyear first, which creates the shared myCmd that GenRoomAnalysis
        ' reuses without building its own.
        Call GenChartSaleyear()
        Call GenRoomAnalysis()
        Call GenProfit()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub SetLanguage()
        Dim myFileName As String
        ' The language file is looked up by form name under the application's Language folder; if
        ' it is absent, the designer texts and combo items stay as they are.
        myFileName = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not IO.File.Exists(myFileName) Then Exit Sub
        'อ่านภาษาไทยมาแสดง
        Me.ComboRoomstatus.Items.Clear()
        Using mySTReader As System.IO.StreamReader = IO.File.OpenText(myFileName)
            Dim myLineText As String = mySTReader.ReadLine
            Dim myCharArray() As String
            Dim myType As String
            While myLineText IsNot Nothing
                ' Each line is comma-separated with a type code in the first field; the whole
                ' field array is passed on, so the helpers decide which later fields they read.
                myCharArray = Split(myLineText, ",")
                myType = Trim(myCharArray(0))


                ' Several control kinds share one text handler, while radio buttons, the form
                ' caption, tool strips, combos and the two grids each have their own.
                If myType = "LAB" Or myType = "BTN" Or myType = "CHB" Or myType = "TOT" Or myType = "GRB" Or myType = "TAB" Then
                    Call ShowLangText(Me, Me.TabControl, Me.ToolTip, myCharArray)
                End If
                If myType = "RBT" Then
                    Call ShowLangRadio(Me, Me.TabControl, myCharArray)
                End If
                If myType = "FRM" Then Call ShowLangForm(Me, myCharArray)
                If myType = "TST" Or myType = "TSP" Then Call ShowLangToolStrip(Me, myCharArray)
                If myType = "CMB" Then Call ShowLangCombo(Me, TabControl, myCharArray)
                ' GRDP lines go to the profit grid and GRDR lines to the room grid, so one file
                ' can label both grids.
                If myType = "GRDP" Then Call ShowLangGrid(Me, GridViewProfit, myCharArray)
                If myType = "GRDR" Then Call ShowLangGrid(Me, GridView, myCharArray)

                'SET Msgbox Language  #9
                If myType = "MSG" Then
                    ' An MSG line must have at least two fields, since the second is read here
                    ' before any length check.
                    If myCharArray(1) = "ERR" Then mErrorMsg = ShowLangMSG(myCharArray(1), myCharArray)
                End If

                myLineText = mySTReader.ReadLine 'Until End of file
                ' VB's Trim turns Nothing into an empty string, so this ends the loop at end of
                ' file; it also stops at the first blank line, so lines after a blank line are
                ' never applied.
                If Trim(myLineText).Length = 0 Then
                    Exit While
                End If
            End While
            mySTReader.Close()
        End Using
    End Sub

    Private Sub BtnGenSaleyear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenSaleyear.Click
        Call GenChartSaleyear()
    End Sub
    Private Sub GenChartSaleyear()
        Dim mySqlStr As String
        Dim myYears As Integer
        Dim myMonths As Integer

        Dim myRecvmonth As Decimal
        Dim myPaymonth As Decimal
        Dim myProfitmonth As Decimal
        Dim myProfityear As Decimal


        Try
            ' The shared connection and command are rebuilt for the provider chosen by
            ' myDatabasetype (0 OleDb, 1 SQL Server, 2 MySQL); any other value leaves the previous
            ' objects in place.
            Select Case myDatabasetype
                Case 0
                    myConn = New OleDb.OleDbConnection
                    myCmd = New OleDb.OleDbCommand
                Case 1
                    myConn = New SqlClient.SqlConnection
                    myCmd = New SqlClient.SqlCommand
                Case 2
                    myConn = New MySqlConnection
                    myCmd = New MySqlCommand
            End Select
            Cursor.Current = Cursors.WaitCursor
            ' CInt throws on non-numeric text, which lands in the Catch below and shows the error
            ' box with an empty chart.
            myYears = CInt(Me.TxtSaleyear.Text)
            ' A year above 2500 is taken as Buddhist Era and reduced by 543 so it matches the
            ' Gregorian Year(Days) in the query.
            If myYears > 2500 Then myYears = myYears - 543

            Me.ChartSaleYear.Series(0).Points.Clear()
            mySqlStr = ""

            myMonths = 0
            ' A qualitative argument scale treats the month labels 01 to 12 as categories, so each
            ' month gets its own bar in the order added.
            Me.ChartSaleYear.Series(0).ArgumentScaleType = DevExpress.XtraCharts.ScaleType.Qualitative
            Me.ChartSaleYear.Series(0).ValueScaleType = DevExpress.XtraCharts.ScaleType.Numerical


            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            myProfitmonth = 0
            myRecvmonth = 0
            myPaymonth = 0
            myProfityear = 0
            ' One aggregate query per month, twelve in all, against the same open connection.
            For myMonths = 1 To 12
                myProfitmonth = 0
                myRecvmonth = 0
                myPaymonth = 0
                mySqlStr = "Select Sum(Recvmoney) As Recvmoneys,Sum(Paymoney) As Paymoneys  From View_accdata "
                mySqlStr = mySqlStr & " Where Month(Days)= " & CStr(myMonths) & "  "
                mySqlStr = mySqlStr & " And Year(Days)= " & CStr(myYears) & "  "
                ' Only rows with Accstatus N are summed.
                mySqlStr = mySqlStr & " And Accstatus= 'N' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySqlStr
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With

                ' A Sum query returns one row even when no records match, but the sums are then
                ' NULL; the IsDBNull checks leave the month at 0 in that case.
                Call mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Recvmoneys")) Then
                        myRecvmonth = CDec(mySqldr.Item("Recvmoneys"))
                    End If
                    If Not IsDBNull(mySqldr.Item("Paymoneys")) Then myPaymonth = CDec(mySqldr.Item("Paymoneys"))
                    ' The plotted month value is the received money alone, so this chart and its
                    ' grand total show income, not income minus payments.
                    myProfitmonth = myRecvmonth
                End If
                mySqldr.Close()
                myProfityear = myProfityear + myProfitmonth

                'เพิ่มข้อมูลใน Xypoint
                Dim myCYmonths As String
                myCYmonths = Trim(CStr(myMonths))
                ' Months are zero-padded to two characters, so 3 becomes 03 while 10 to 12 stay as
                ' they are.
                If myCYmonths.Length = 1 Then myCYmonths = "0" & myCYmonths
                Me.ChartSaleYear.Series(0).Points.Add(New DevExpress.XtraCharts.SeriesPoint(myCYmonths, Convert.ToDouble(myProfitmonth)))
            Next
            Me.ChartSaleYear.Series(0).SeriesPointsSorting = DevExpress.XtraCharts.SortingMode.None
            If myLanguage = "TH" Then
                ' The n format shows the rounded total with group separators and two decimals.
                Me.LbTotalSaleyear.Text = "รวมรายได้ทั้งสิ้น : " & Format(Math.Round(myProfityear, 2), "n")
            Else
                Me.LbTotalSaleyear.Text = "Grand total : " & Format(Math.Round(myProfityear, 2), "n")
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Finally restores the cursor and closes the connection whether the queries succeeded
            ' or failed.
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

    Private Sub BtnPrintSaleyear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintSaleyear.Click
        Call PrintData()
    End Sub

    Private Sub BtnPrintprofit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintprofit.Click
        Call PrintData()
    End Sub

    ''' <summary>
    ''' All three print buttons share this routine, so it prints whatever the form shows, not a
    ''' chosen tab's data.
    ''' </summary>
    Private Sub PrintData()
        Me.PrintForm.PrinterSettings.DefaultPageSettings.Landscape = True
        ' Page margins are in hundredths of an inch, so this gives a half-inch top and a 1.5-inch
        ' left margin in landscape.
        Me.PrintForm.PrinterSettings.DefaultPageSettings.Margins.Top = 50
        Me.PrintForm.PrinterSettings.DefaultPageSettings.Margins.Left = 150
        Me.PrintForm.Print()

    End Sub

    Private Sub BtnGenprofit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenprofit.Click
        Call GenProfit()
    End Sub
    Private Sub GenProfit()
        Dim myRecvmonth As Decimal
        Dim myPaymonth As Decimal
        Dim myProfitmonth As Decimal
        Dim myProfityear As Decimal
        Dim myTotalrecvmoney As Decimal
        Dim myTotalpaymoney As Decimal
        Dim myYears As Integer

        Dim myRow As DataRow
        Dim myTable As DataTable
        Dim mySqlStr As String
        Dim ds As DataSet
        Try
            Select Case myDatabasetype
                Case 0
                    myConn = New OleDb.OleDbConnection
                    myCmd = New OleDb.OleDbCommand
                Case 1
                    myConn = New SqlClient.SqlConnection
                    myCmd = New SqlClient.SqlCommand
                Case 2
                    myConn = New MySqlConnection
                    myCmd = New MySqlCommand
            End Select
            mySqlStr = ""
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The filter value is meant to match no document, so Fill returns an empty table whose
            ' columns carry the view's schema; the twelve month rows are then added by hand below.
            mySqlStr = "Select Docno As Months,Totalrecvmoney,Totalpaymoney,Totalrecvmoney As Profits "
            ' Months takes Docno's type to hold the padded labels, and Profits takes
            ' Totalrecvmoney's type to hold the signed monthly result.
            mySqlStr = mySqlStr & " From View_accdata  Where Docno='XXXXBlankXXXX' "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySqlStr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySqlStr, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySqlStr, myConn)
            End Select

            ds = New DataSet
            '#6 
            myAdapter.Fill(ds, "View_accdata")

            myTable = ds.Tables("View_accdata")
            'ค้นหาทุกเดือน
            Me.ChartProfit.Series(0).Points.Clear()
            myYears = CInt(Me.TxtYearprofit.Text)
            If myYears > 2500 Then myYears = myYears - 543

            Me.ChartProfit.Series(0).ArgumentScaleType = DevExpress.XtraCharts.ScaleType.Qualitative
            Me.ChartProfit.Series(0).ValueScaleType = DevExpress.XtraCharts.ScaleType.Numerical

            ' The connection is closed and reopened before the monthly readers run on it.
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            'จำนวนเงินรายเดือน
            myRecvmonth = 0
            myPaymonth = 0
            myProfitmonth = 0
            myTotalrecvmoney = 0
            myTotalpaymoney = 0
            myProfityear = 0
            'ค้นหารอบเดือน
            For myMonths As Integer = 1 To 12
                mySqlStr = "Select  Sum(Recvmoney) As Recvmoneys, Sum(Paymoney) As Paymoneys "
                mySqlStr = mySqlStr & " From View_accdata "
                mySqlStr = mySqlStr & " Where Month(Days) =" & CStr(myMonths) & " And  Year(Days)=" & CStr(myYears) & " "
                mySqlStr = mySqlStr & " And Accstatus= 'N' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySqlStr
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                ' Both sums are reset each month, so a month with no records shows 0 rather than
                ' the previous month's values.
                myRecvmonth = 0
                myPaymonth = 0

                Call mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Recvmoneys")) Then myRecvmonth = CDec(mySqldr.Item("Recvmoneys"))
                    If Not IsDBNull(mySqldr.Item("Paymoneys")) Then myPaymonth = CDec(mySqldr.Item("Paymoneys"))
                End If
                mySqldr.Close()
                'แปลงข้อมูลเพิ่มในตาราง
                myTotalrecvmoney = myTotalrecvmoney + myRecvmonth
                myTotalpaymoney = myTotalpaymoney + myPaymonth

                ' Profit for a month is receipts minus payments; for example, 12,000 received and
                ' 6,000 paid gives 6,000, and 4,000 received against 5,000 paid gives -1,000.
                myProfitmonth = myRecvmonth - myPaymonth
                myProfityear = myProfityear + myProfitmonth
                'เพิ่มข้อมูลใน Xypoint
                Dim myCYmonths As String
                myCYmonths = Trim(CStr(myMonths))
                If myCYmonths.Length = 1 Then myCYmonths = "0" & myCYmonths
                Me.ChartProfit.Series(0).Points.Add(New DevExpress.XtraCharts.SeriesPoint(myCYmonths, Convert.ToDouble(myProfitmonth)))

                'GridView
                myRow = myTable.NewRow
                myRow("Months") = myCYmonths
                myRow("Totalrecvmoney") = myRecvmonth
                myRow("Totalpaymoney") = myPaymonth
                myRow("Profits") = myProfitmonth
                myTable.Rows.Add(myRow)
            Next
            Me.ChartProfit.Series(0).SeriesPointsSorting = DevExpress.XtraCharts.SortingMode.None
            ' The grid is bound only after all twelve rows have been added.
            GridControlProfit.DataSource = ds.Tables("View_accdata")

            If myLanguage = "TH" Then
                Me.LbTotalall.Text = "รวมขาย : " & Format(Math.Round(myTotalrecvmoney, 2), "n")
                Me.LbTotalcost.Text = "รวมทุน : " & Format(Math.Round(myTotalpaymoney, 2), "n")
            Else
                Me.LbTotalall.Text = "Total Sale : " & Format(Math.Round(myTotalrecvmoney, 2), "n")
                Me.LbTotalcost.Text = "Total Cost : " & Format(Math.Round(myTotalpaymoney, 2), "n")
            End If

            ' Only a yearly total above zero counts as profit; zero or a negative total is shown
            ' in red with the loss label.
            If myProfityear > 0 Then
                Me.LbTotalprofit.ForeColor = Color.Green
                If myLanguage = "TH" Then
                    Me.LbTotalprofit.Text = "กำไร  : " & Format(Math.Round(myProfityear, 2), "n")
                Else
                    Me.LbTotalprofit.Text = "Profit  : " & Format(Math.Round(myProfityear, 2), "n")
                End If
            Else
                Me.LbTotalprofit.ForeColor = Color.Red
                If myLanguage = "TH" Then
                    Me.LbTotalprofit.Text = "ขาดทุน  : " & Format(Math.Round(myProfityear, 2), "n")
                Else
                    Me.LbTotalprofit.Text = "Lost  : " & Format(Math.Round(myProfityear, 2), "n")
                End If
            End If

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

    Private Function GetFirstDayOfMonth(ByVal dtDate As DateTime) As DateTime
        ' Set return value to the first day of the month for any date passed to the method.
        Dim dtFrom As DateTime = dtDate
        ' Subtracting Day minus 1 days lands on day 1 and keeps the time of day; day 17 goes back
        ' 16 days to day 1.
        dtFrom = dtFrom.AddDays(-(dtFrom.Day - 1))
        ' Return the first day of the month.
        Return dtFrom
    End Function

    Private Function GetLastDayOfMonth(ByVal dtDate As DateTime) As DateTime
        ' Starting from day 1 at midnight avoids overflow when adding a month, since day 1 exists
        ' in every month.
        Dim dtTo As DateTime = New DateTime(dtDate.Year, dtDate.Month, 1)
        dtTo = dtTo.AddMonths(1)
        ' After adding a month the day is 1, so subtracting one day gives the last day of the
        ' original month; a 30-day month yields day 30 and February in a leap year yields 29.
        dtTo = dtTo.AddDays(-dtTo.Day)
        ' Return the last day of the month.
        Return dtTo
    End Function

    Private Sub TabControl_Selected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles TabControl.Selected
        ' Selecting tab 0 or tab 2 reruns its query, so those views always reflect current data;
        ' any other tab keeps what it last showed until its button is pressed.
        If Me.TabControl.SelectedIndex = 0 Then Call GenChartSaleyear()

        If Me.TabControl.SelectedIndex = 2 Then Call GenProfit()
    End Sub

    Private Sub Frm_showanalysis_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter and the down arrow move focus forward as Tab does, and the up arrow moves it back
        ' with Shift+Tab.
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            'คลิกลงข้างหน้า
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            '//ถอยหลัง
            SendKeys.SendWait("+{Tab}")
        Else
            If e.KeyCode = Keys.F9 Then Me.Close()

            ' In VB the comparison binds tighter than And, so this means Control held together
            ' with L.
            If e.Control And e.KeyCode = Keys.L Then
                ' For the SS version, Ctrl+L does nothing; otherwise the form name is passed
                ' through the shared parameter so the language form knows which file to edit.
                If myVersion = "SS" Then Exit Sub
                myFormParameterStrA = Me.Name
                Dim mFrm As New Frm_language
                mFrm.Location = New Point(129, 101)
                mFrm.ShowDialog()
            End If
        End If
    End Sub

    Private Sub Frm_showanalysis_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Marking Enter as handled stops the character reaching the focused control once
            ' KeyDown has already turned it into a Tab.
            e.Handled = True
        End If
    End Sub

    Private Sub BtnGenRoom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenRoom.Click
        Call GenRoomAnalysis()
    End Sub
    Private Sub GenRoomAnalysis()
        ' Only the connection is rebuilt here; the count queries below run through myCmd as last
        ' created by GenChartSaleyear or GenProfit, so one of them must have run first.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        Dim ds As DataSet
        Dim mySqlStr As String = ""
        ' The first three characters of the combo text pick the filter: ALL lists every room, any
        ' other prefix is matched against Roomstatus with quotes doubled.
        If Mid(Me.ComboRoomstatus.Text, 1, 3) = "ALL" Then
            mySqlStr = "Select * From Roomcode  Order By Roomcode"
        Else
            mySqlStr = "Select * From Roomcode Where Roomstatus='" & Replace(Mid(Me.ComboRoomstatus.Text, 1, 3), "'", "''") & "' Order By Roomcode"
        End If


        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySqlStr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySqlStr, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySqlStr, myConn)
            End Select

            ds = New DataSet
            '#6 
            myAdapter.Fill(ds, "Roomcode")
            'เรียก Table
            Me.GridControl.DataSource = ds.Tables("Roomcode")
            '**สถานะ ALL
            Dim myAmt As Decimal = 0
            ' The ALL count covers every room regardless of the combo filter, so the label totals
            ' stay fixed while the grid changes.
            mySqlStr = "Select Count(*) As Chktotal From Roomcode  "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySqlStr
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            Call mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Chktotal")) Then
                    myAmt = CDec(mySqldr.Item("Chktotal"))
                End If
            End If
            mySqldr.Close()
            ' A count has no fraction, so rounding to two places leaves the whole number that is
            ' shown.
            Me.LbALL.Text = Math.Round(myAmt, 2)
            '**สถานะ OCC
            mySqlStr = "Select Count(*) As Chktotal From Roomcode  Where Roomstatus='OCC' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySqlStr
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            Call mySqldr.Read()
            myAmt = 0
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Chktotal")) Then
                    myAmt = CDec(mySqldr.Item("Chktotal"))
                End If
            End If
            mySqldr.Close()
            Me.LbOCC.Text = Math.Round(myAmt, 2)

            '**สถานะ EMP
            mySqlStr = "Select Count(*) As Chktotal From Roomcode  Where Roomstatus='EMP' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySqlStr
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            Call mySqldr.Read()
            myAmt = 0
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Chktotal")) Then
                    myAmt = CDec(mySqldr.Item("Chktotal"))
                End If
            End If
            mySqldr.Close()
            Me.LbEMP.Text = Math.Round(myAmt, 2)
            '**สถานะ RSV
            mySqlStr = "Select Count(*) As Chktotal From Roomcode  Where Roomstatus='RSV' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySqlStr
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            Call mySqldr.Read()
            myAmt = 0
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Chktotal")) Then
                    myAmt = CDec(mySqldr.Item("Chktotal"))
                End If
            End If
            mySqldr.Close()
            Me.LbRSV.Text = Math.Round(myAmt, 2)

            '**สถานะ NUS
            mySqlStr = "Select Count(*) As Chktotal From Roomcode  Where Roomstatus='NUS' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySqlStr
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            Call mySqldr.Read()
            myAmt = 0
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Chktotal")) Then
                    myAmt = CDec(mySqldr.Item("Chktotal"))
                End If
            End If
            mySqldr.Close()
            Me.LbNUS.Text = Math.Round(myAmt, 2)
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' There is no Finally here, so the connection is closed in both the success and the
            ' error path.
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The room tab's print button also goes through the shared landscape print of the whole form.
    ''' </summary>
    Private Sub BtnPrintRoom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintRoom.Click
        Call PrintData()
    End Sub
End Class
