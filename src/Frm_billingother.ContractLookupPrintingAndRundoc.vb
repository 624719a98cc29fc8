' Fills the billing form's customer fields from an active Arcardhead record, previews or designs
' the billing report, and proposes the next billing document number. Each database routine
' rebuilds its objects in the shared fields myConn, myCmd, myAdapter and mySqldr for the provider
' chosen by myDatabasetype, replacing whatever the previous call left there. Printing reads rows
' for the number in TxtDocno, so that number must be set, typed or produced by Rundoc, before
' printing.
#Region "Imports"
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Stimulsoft.Report
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
#End Region

Partial Public Class Frm_billingother
    Inherits System.Windows.Forms.Form

#Region "Var"
#End Region

#Region "Controls"
#End Region

#Region "TxtRoomcode_Leave"
    ''' <summary>
    ''' A blank room code skips the lookup; otherwise the typed code is matched against Roomcode.
    ''' </summary>
    Private Sub TxtRoomcode_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtRoomcode.Leave
        If TxtRoomcode.Text.Length > 0 Then
            ShowArcard(TxtRoomcode.Text, "Room")
        End If
    End Sub
#End Region

#Region "BtnRefdoctrans_Click"
    Private Sub BtnRefdoctrans_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefdoctrans.Click
        ' The dialog opens modally at a fixed position; myFormParameterStrA is read only after it
        ' closes, and a value that is blank after trimming means no lookup.
        Dim mFrm As New Frm_seekarcard With {.Location = New Point(129, 101)}
        mFrm.ShowDialog(Me)
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowArcard(myFormParameterStrA, "Card")
        End If
    End Sub
#End Region

#Region "ShowArcard"
    ''' <summary>
    ''' mType "Card" matches Arcarddoc and any other value matches Roomcode. Only the first returned
    ''' row is copied into the form, and when nothing matches the fields keep their current
    ''' contents.
    ''' </summary>
    Public Sub ShowArcard(ByVal SeekCode As String, ByVal mType As String)

        If SeekCode.Length = 0 Then Exit Sub

        ' 0 is OleDb, 1 is SQL Server, 2 is MySQL; any other value leaves the previous call's
        ' objects in place.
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

        Dim mySQL As String = ""
        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' OleDb binds parameters by position with "?", so the name passed to AddWithValue
            ' matters only for the other two providers, where it must be @SeekCode.
            Dim mParamname As String = If(myDatabasetype = 0, "?", "@SeekCode")
            mySQL = " Select * From Arcardhead Where Cardstatus='N' "
            If mType = "Card" Then ' Find from Arcarddoc
                mySQL &= " And Arcarddoc=" & mParamname & " "
            Else
                mySQL &= " And Roomcode=" & mParamname & " "
            End If
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                .Parameters.AddWithValue("@SeekCode", SeekCode)
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()
            If mySqldr.HasRows = True Then
                TxtArcarddoc.Text = mySqldr.Item("Arcarddoc")
                TxtRoomcode.Text = mySqldr.Item("Roomcode")
                TxtDoccode.Text = mySqldr.Item("Doccode")
                TxtDoctitle.Text = mySqldr.Item("Doctitle")
                TxtDocname.Text = mySqldr.Item("Docname")
                TxtDocaddr1.Text = mySqldr.Item("Docaddr1")
                TxtDocaddr2.Text = mySqldr.Item("Docaddr2")
                TxtDoctel.Text = mySqldr.Item("Doctel")
                TxtDocfax.Text = mySqldr.Item("Docfax")
                TxtDocemail.Text = mySqldr.Item("Docemail")
                TxtDocidcard.Text = mySqldr.Item("Docidcard")
                TxtDocbranchcode.Text = mySqldr.Item("Docbranchcode")
                ' Taxtype codes "1", "2" and "3" select combo entries 0, 1 and 2; any other code
                ' leaves the selection unchanged. PrintData uses this selection to choose the
                ' template.
                If mySqldr.Item("Taxtype") = "1" Then
                    ComboTaxtype.SelectedIndex = 0
                ElseIf mySqldr.Item("Taxtype") = "2" Then
                    ComboTaxtype.SelectedIndex = 1
                ElseIf mySqldr.Item("Taxtype") = "3" Then
                    ComboTaxtype.SelectedIndex = 2
                End If
                TxtTaxrate.Value = mySqldr.Item("Taxrate")
                TxtComments.Text = mySqldr.Item("Comments")
                mySqldr.Close()
            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
#End Region

#Region "Print"
    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("S")
    End Sub

    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub

    ''' <summary>
    ''' "P" previews and any other value opens the designer. Nothing happens when mStatus is "C" or
    ''' when the matching permission flag, mCanprint for preview or mCandesign for design, is "N".
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        Dim mFile As String
        If mStatus = "C" Then Exit Sub
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If

        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select

        Dim mReport As New StiReport
        Dim mDs As DataSet

        mFile = ""
        ' Index 2 (tax type "3") uses the temp template; indices 0 and 1, and -1 when nothing is
        ' selected, use the tax template. A record with Taxtype "2" sets index 1 and prints with
        ' Rep_billingtaxother.mrt.
        If ComboTaxtype.SelectedIndex > 1 Then
            mFile = myReportPath & "\Rep_billingtempother.mrt"
        Else
            mFile = myReportPath & "\Rep_billingtaxother.mrt"
        End If

        Dim mySQL As String = ""
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mySQL = "Select * From View_billing "
            ' Only rows for this document number with Billingstatus 'N' and Refdoctype '2' are
            ' included.
            mySQL &= " Where Docno=" & If(myDatabasetype = 0, "?", "@Docno") & " And Billingstatus = 'N' "
            mySQL &= " And Refdoctype='2' "
            mySQL &= " Order By Items,Acccode "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mySQL, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mySQL, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", TxtDocno.Text)
            mDs = New DataSet
            myAdapter.Fill(mDs, "View_billing")
            ' An empty result stops only a preview; the designer still opens so the layout can be
            ' edited without data.
            If mChkprintdata = "P" Then
                If mDs.Tables("View_billing").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    myConn.Close()
                    Exit Sub
                End If
            End If

            mReport.ScriptLanguage = StiReportLanguageType.Vb
            mReport.Load(mFile)
            ' Variables are assigned through the compiled report's indexer, and the data set is
            ' registered under the table name View_billing used by Fill.
            mReport.Compile()
            mReport("Companyname") = myCompanyName
            mReport("CompanySname") = myCompanySName
            mReport("Companyaddr1") = myCompanyAddr1
            mReport("Companyaddr2") = myCompanyAddr2
            mReport("Companytel") = myCompanyTel
            mReport("Companyfax") = myCompanyFax
            mReport("Companyemail") = myCompanyMail
            mReport("Companytax") = myCompanyTax
            mReport("Companybranchcode") = myCompanyBranchcode
            mReport("Printname") = myUserName
            ' Both amount-in-words values come from TxtTotalall, so that total must be current
            ' before printing.
            mReport("Thaibaht") = ThaiBaht(TxtTotalall.Value)
            mReport("Engbaht") = EngBaht(TxtTotalall.Value, myMaincurrency, mySubcurrency)
            mReport.RegData(mDs)
            If mChkprintdata = "P" Then
                mReport.Show()
            Else
                mReport.Design()
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            ' Runs on every path, including the early exit for an empty preview.
            myConn.Close()
        End Try
    End Sub
#End Region

#Region "Rundoc"
    Private Sub BtnRundoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRundoc.Click
        ' The caption switches to Add mode and mChkrundoc becomes "Y" even when myRunDoc makes
        ' Rundoc return at once.
        Text = SetMode(mFormtext, "Add")
        mChkrundoc = "Y"
        Rundoc()
    End Sub

    ''' <summary>
    ''' Proposes the next number from the first row of the Docno table without updating that table;
    ''' myRunDoc "N" disables it.
    ''' </summary>
    Private Sub Rundoc()
        If myRunDoc = "N" Then Exit Sub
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

        Dim mySQL As String = ""
        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mySQL = "Select * From Docno"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' The trimmed Billingdocref prefix is followed by RunDigit of the stored counter
                ' plus one, so a counter of 41 passes 42. An empty table leaves TxtDocno
                ' unchanged.
                TxtDocno.Text = Trim(mySqldr.Item("Billingdocref")) & RunDigit(mySqldr.Item("Billingdocrun") + 1)
            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
#End Region

#Region "Rundoctax"
    Private Sub BtnRuntaxdoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRuntaxdoc.Click
        ' The flag is set before RundocTax runs, so that routine already sees "Y".
        mChkruntax = "Y"
        RundocTax()
    End Sub
#End Region

End Class
