' Finds the billing condition tier for a water or electricity meter reading and recalculates the
' bill totals when summary fields lose focus. ChkConditionEW reads the condition code from the
' Arcardhead row for the current document. It then picks the View_condition tier whose quantity
' range holds the given value and can copy that tier's price into the focused grid row. Queries
' get provider-specific placeholders from ParamName and run on the form's shared connection,
' command, reader and transaction fields. The total-field Leave handlers all end in CalcMoney, and
' the account-code button opens a lookup dialog and reads back a shared module parameter.
Imports System.Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Partial Public Class Frm_billing
    Inherits System.Windows.Forms.Form

    Private Function ParamName(ByVal mName As String) As String
        If myDatabasetype = 0 Then Return "?"
        Return "@" & mName
    End Function

#If False Then ' The same member stands in another piece of this class.
    ''' <summary>
    ''' This block sits inside #If False, so it is not compiled; as written it always prefixes "@",
    ''' whatever the provider.
    ''' </summary>
    Private Sub AddCmdParameter(ByVal mName As String, ByVal mValue As Object)
        Dim mParam As Object = myCmd.CreateParameter()
        mParam.ParameterName = "@" & mName
        mParam.Value = mValue
        myCmd.Parameters.Add(mParam)
    End Sub
#End If

    ''' <summary>
    ''' The function has no As clause, so it returns Object. It returns "Y" when the matched tier's
    ''' Items is 1, and "N" when it is not, when no tier or header row matches, or when mPaytype is
    ''' neither "12" nor "13". After an exception, Exit Function returns Nothing, so callers must
    ''' cope with that as well.
    ''' </summary>
    Public Function ChkConditionEW(ByVal mPaytype As String, ByVal mChk As String, ByVal mValue As Decimal)
        'mPaytype 
        '12 = ค่าน้ำ
        '13 = ค่าไฟ

        Dim tCon As StringBuilder
        Dim mWatercondition As String = "", mElectriccondition As String = "", mData As String = ""
        Dim mWaterpayorder As String = ""
        Dim mElectricrate As Decimal = 0
        Dim mWaterrate As Decimal = 0

        ' Type 0 uses OleDb, type 1 uses SQL Server and type 2 uses MySQL. Any other value keeps
        ' whatever myConn and myCmd already held.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        tCon = New StringBuilder()
        mChkLoop = False
        Try
            With myConn
                ' The connection is closed first because a ConnectionString cannot be changed
                ' while the connection is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            tCon.Remove(0, Len(tCon.ToString))
            mWatercondition = ""
            mElectriccondition = ""
            mElectricrate = 0
            mWaterrate = 0
            mWaterpayorder = ""
            mData = "N"
            If mPaytype = "12" Then ''ค่าน้ำ
                'check ใบแจ้ง
                tCon.Append("Select * From Arcardhead ")
                tCon.Append(" Where  Arcarddoc=" & ParamName("Arcarddoc") & " ")

                With myCmd

                    .CommandType = CommandType.Text
                    .CommandText = tCon.ToString
                    .Connection = myConn
                    ' The shared transaction is attached here. The later condition query does not
                    ' set it, so it reuses the same command's Transaction value.
                    .Transaction = myTr
                    .Parameters.Clear()
                    AddCmdParameter("Arcarddoc", TxtArcarddoc.Text)
                    mySqldr = .ExecuteReader
                End With
                ' Read is called before HasRows is checked. If no header row exists, the condition
                ' code stays empty and the tier query below runs with that empty code.
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    mWatercondition = mySqldr("Watercondition")
                    mWaterrate = mySqldr("Waterrate") 'ราคาน้ำ
                End If
                mySqldr.Close()

                'check เงื่อนไข
                tCon.Remove(0, Len(tCon.ToString))
                tCon.Append("Select * From View_condition Where Conditioncode=" & ParamName("Conditioncode") & " ")
                tCon.Append(" And Conditiontype='1' ")
                ' The quantity is put into the SQL as text. For example, 25 gives "And 25 Between
                ' Beginquan And Endquan". Ordering by Items means the single row read is the
                ' lowest-numbered tier whose range holds the value.
                tCon.Append(" And " & mValue & " Between Beginquan And Endquan  Order by Items ")


                With myCmd

                    .CommandType = CommandType.Text
                    .CommandText = tCon.ToString
                    .Connection = myConn
                    .Parameters.Clear()
                    AddCmdParameter("Conditioncode", mWatercondition)
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()

                If mySqldr.HasRows = True Then
                    mWaterpayorder = mySqldr("Conditionpaytype")
                    ' The grid is only changed when mChk is "Quan". The tier's Paymoney then
                    ' becomes Price on whichever row has focus.
                    If mChk = "Quan" Then ' Price = ราคา
                        'หาราคาจาก Capacity
                        Me.GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr("Paymoney"))
                    End If
                    ' Example: with tiers 0–10 as Items 1 and 11–30 as Items 2, a value of 5
                    ' returns "Y" and a value of 25 returns "N".
                    If mySqldr("Items") = 1 Then
                        mData = "Y"
                    Else
                        mData = "N"
                    End If

                End If
                mySqldr.Close()

            ElseIf mPaytype = "13" Then 'ค่าไฟ
                'check ใบแจ้ง
                tCon.Remove(0, Len(tCon.ToString))
                tCon.Append("Select * From Arcardhead ")
                tCon.Append(" Where  Arcarddoc=" & ParamName("Arcarddoc") & " ")

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = tCon.ToString
                    .Connection = myConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    AddCmdParameter("Arcarddoc", TxtArcarddoc.Text)
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    ' This branch mirrors the water branch but reads the electricity columns. The
                    ' matching tier query below filters on Conditiontype '2' instead of '1'.
                    mElectriccondition = mySqldr("Electriccondition") 'เงื่อนไข
                    mElectricrate = mySqldr("Electricrate") 'ราคาไฟ   
                End If
                mySqldr.Close()


                'check เงื่อนไข
                tCon.Remove(0, Len(tCon.ToString))
                tCon.Append("Select * From View_condition Where Conditioncode=" & ParamName("Conditioncode") & " ")
                tCon.Append(" And Conditiontype='2' ")
                tCon.Append(" And " & mValue & " Between Beginquan And Endquan  Order by Items ")


                With myCmd

                    .CommandType = CommandType.Text
                    .CommandText = tCon.ToString
                    .Connection = myConn
                    .Parameters.Clear()
                    AddCmdParameter("Conditioncode", mElectriccondition)
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    mWaterpayorder = mySqldr("Conditionpaytype")
                    If mChk = "Quan" Then
                        Me.GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr("Paymoney"))
                    End If
                    If mySqldr("Items") = 1 Then
                        mData = "Y"
                    Else
                        mData = "N"
                    End If
                End If
                mySqldr.Close()
            End If

            ' Each reader has already been closed, so closing the connection here leaves nothing
            ' open on the success path.
            myConn.Close()
            Return mData

        Catch ex As Exception
            ' The shared mErrorMsg prefix is shown before the exception text, and the connection
            ' is still closed afterwards.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            Exit Function
        End Try
    End Function
    Private Sub ComboMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboMonth.SelectedIndexChanged

    End Sub
    Private Sub TxtTotalreducepercent_Leave(sender As System.Object, e As System.EventArgs) Handles TxtTotalreducepercent.Leave
        ' A zero percentage also clears the reduction amount before recalculating. A nonzero
        ' percentage leaves the amount for CalcMoney to work with.
        If TxtTotalreducepercent.Value = 0 Then
            TxtTotalreducemoney.Value = 0
        End If
        CalcMoney()
    End Sub
    Private Sub TxtTotalreducemoney_Leave(sender As System.Object, e As System.EventArgs) Handles TxtTotalreducemoney.Leave
        ' Every editable total field recalculates on Leave, so the summary stays current whichever
        ' field the user edits last.
        CalcMoney()
    End Sub
    Private Sub TxtTotalinsure_Leave(sender As System.Object, e As System.EventArgs) Handles TxtTotalinsure.Leave
        CalcMoney()
    End Sub
    Private Sub TxtTotalamount_Leave(sender As System.Object, e As System.EventArgs) Handles TxtTotalamount.Leave
        CalcMoney()
    End Sub
    Private Sub TxtTotalreserve_Leave(sender As System.Object, e As System.EventArgs) Handles TxtTotalreserve.Leave
        CalcMoney()
    End Sub
    Private Sub TxtTotaldepositmoney_Leave(sender As System.Object, e As System.EventArgs) Handles TxtTotaldepositmoney.Leave
        CalcMoney()
    End Sub

    Private Sub RpAcccode_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpAcccode.ButtonClick
        ' The lookup opens modally with LbChktype set to "10". Only after it closes is the shared
        ' myFormParameterStrA read. A non-blank value, after trimming, goes to ShowAcccode; a
        ' blank one leads to no call.
        Dim mFrm As New Frm_seekacccode
        With mFrm
            .Location = New Point(129, 101)
            .LbChktype.Text = "10"
            .ShowDialog(Me)
        End With

        If Trim(myFormParameterStrA).Length > 0 Then
            ShowAcccode(myModule.myFormParameterStrA)
        End If

    End Sub

End Class
