' Computes the electricity charge for one room on one card document from a metered quantity, and
' returns it as the function result. It opens a connection of the provider chosen by
' myDatabasetype and reads the card's electric settings from Arcardhead. It then branches on the
' electric type: a per-unit rate, a fixed amount, or a lookup in View_condition where the quantity
' is matched against ranges. Along with the amount it sets the form field mElectricratemain to the
' unit rate used, which is 0 when a condition row charges a flat amount. The form-level myConn,
' myCmd, mySqldr and myStrConn are reused, and each string value is passed through
' EscapeSqlLiteral before it goes into SQL text.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Partial Public Class Frm_electricmeter
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' No return type is declared, so the result is an Object. A card with no matching row leaves
    ''' mElectrictype empty, so no case matches and 0 is returned.
    ''' </summary>
    Function CalcMoney(ByVal SeekDoc As String, ByVal mRoomcode As String, ByVal mMeter As Decimal)
        ' Type 0 is OleDb, 1 is SqlClient and 2 is MySQL; any other value keeps whatever
        ' connection and command objects the form already holds.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim stsql As String = ""
        Dim mPaymoney As Decimal = 0

        ' Both arguments are concatenated into SQL below, so their quotes are doubled here first.
        SeekDoc = EscapeSqlLiteral(SeekDoc)
        mRoomcode = EscapeSqlLiteral(mRoomcode)

        Try
            With myConn
                ' ADO.NET does not allow ConnectionString to be changed on an open connection, so
                ' an open one is closed first.
                If .State = ConnectionState.Open Then
                    .Close()
                End If

                .ConnectionString = myStrConn
                .Open()
            End With

            Dim mElectrictaxcalc As String = ""
            Dim mElectrictype As String = ""
            Dim mElectriccondition As String = ""
            Dim mElectricrate As Decimal = 0
            Dim mElectricfixrate As Decimal = 0

            ' The card header row is found by document number and room code together.
            stsql = "Select * From Arcardhead Where Arcarddoc='" & SeekDoc & "' "
            stsql += " And Roomcode='" & mRoomcode & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = stsql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ' Read is called before HasRows is checked. When there is no row, the settings keep
            ' their empty or zero defaults.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Item returns Object and is converted implicitly, so a DBNull in any of these
                ' columns throws and is handled by the Catch.
                mElectrictaxcalc = mySqldr.Item("Electrictaxcalc")
                mElectrictype = mySqldr.Item("Electrictype")
                mElectriccondition = mySqldr.Item("Electriccondition")
                mElectricrate = mySqldr.Item("Electricrate")
                mElectricfixrate = mySqldr.Item("Electricfixrate")
            End If
            mySqldr.Close()
            '***********************
            Dim mCustomertypemeter As String = ""
            Dim mElectrictypemeter As String = ""

            stsql = "Select * From Arcardhead Where Arcarddoc='" & SeekDoc & "' "
            stsql += " And Roomcode='" & mRoomcode & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = stsql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCustomertypemeter = mySqldr.Item("Electrictype")
                Select Case mCustomertypemeter
                    Case "4"
                        If mCustomertypemeter <> "4" Then
                            mElectrictypemeter = mySqldr.Item("Electrictype")
                        Else
                            mPaymoney = 0
                        End If
                End Select
            End If
            mySqldr.Close()

            '***********************

            If mElectrictypemeter <> "4" Then
                ' Type 1 charges per unit, type 2 charges a fixed amount, and type 3 looks up a
                ' condition table. Any other value leaves the amount at 0.
                Select Case mElectrictype
                    Case "1"
                        ' Example: a rate of 4.5 and a meter of 120 give 540. The rate is also
                        ' kept in mElectricratemain.
                        mPaymoney = mElectricrate * mMeter
                        mElectricratemain = mElectricrate

                    Case "2"
                        ' The fixed rate ignores the meter, and mElectricratemain is not set in
                        ' this branch.
                        mPaymoney = mElectricfixrate

                    Case "3"
                        '-- Meter By Condition
                        '-- ค้นหาเงื่อนไขการเรียกเก็บ
                        Dim mConditionpaytype As String = ""
                        ' The condition code is read from the database but is still escaped,
                        ' because it is concatenated into the next queries.
                        mElectriccondition = EscapeSqlLiteral(mElectriccondition)

                        ' This query only finds the pay type of the condition. It takes the first
                        ' row returned for the code with Conditiontype 2.
                        stsql = "Select * From View_condition Where Conditioncode='" & mElectriccondition & "' "
                        stsql += " And Conditiontype='2' "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = stsql
                            .Connection = myConn
                            mySqldr = .ExecuteReader
                        End With
                        mySqldr.Read()
                        If mySqldr.HasRows = True Then
                            mConditionpaytype = mySqldr.Item("Conditionpaytype")
                        End If
                        mySqldr.Close()
                        ' Pay type 3 is a step rate, where the row whose range holds the meter
                        ' decides the charge.
                        If mConditionpaytype = "3" Then 'Step Rat +- 
                            stsql = "Select * From View_condition Where Conditioncode='" & mElectriccondition & "' "
                            stsql += " And Conditiontype='2' "
                            ' The meter is written into the SQL as a number. Between includes both
                            ' bounds, and Order by Items makes the lowest matching item the one
                            ' read.
                            stsql = stsql & " And " & mMeter & " Between Beginquan And Endquan  " & "Order by Items  "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = stsql
                                .Connection = myConn
                                mySqldr = .ExecuteReader
                            End With
                            mySqldr.Read()
                            If mySqldr.HasRows = True Then
                                ' Item 1 charges its Paymoney as a flat amount. A later item
                                ' charges per unit, so a meter of 50 in an item with Paymoney 3
                                ' gives 150.
                                If mySqldr.Item("Items") = 1 Then
                                    mPaymoney = mySqldr.Item("Paymoney")
                                    mElectricratemain = mySqldr.Item("Paymoney")
                                Else
                                    mPaymoney = mySqldr.Item("Paymoney") * mMeter
                                    mElectricratemain = mySqldr.Item("Paymoney")
                                End If

                            End If
                            mySqldr.Close()
                        Else
                            stsql = "Select * From View_condition Where Conditioncode='" & mElectriccondition & "' "
                            stsql += " And Conditiontype='2' "
                            ' For other pay types, the first row whose range holds the meter
                            ' decides the charge. Its own Conditionpaytype then says how.
                            stsql = stsql & " And " & mMeter & " Between Beginquan And Endquan  "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = stsql
                                .Connection = myConn
                                mySqldr = .ExecuteReader
                            End With
                            mySqldr.Read()
                            If mySqldr.HasRows = True Then
                                ' Conditionpaytype 1 multiplies Paymoney by the meter. Type 2
                                ' takes Paymoney as a flat amount and sets the unit rate to 0.
                                If mySqldr.Item("Conditionpaytype") = "1" Then
                                    mPaymoney = mySqldr.Item("Paymoney") * mMeter
                                    mElectricratemain = mySqldr.Item("Paymoney")
                                ElseIf mySqldr.Item("Conditionpaytype") = "2" Then
                                    mPaymoney = mySqldr.Item("Paymoney")
                                    mElectricratemain = 0
                                End If
                            Else
                                ' No range holds the meter, so a fallback row is chosen by
                                ' comparing the meter with the highest upper bound.
                                mySqldr.Close()
                                Dim mMaxendquan As Integer
                                stsql = "Select MAX(Endquan) As Maxendquan From View_condition "
                                stsql = stsql & " Where Conditioncode='" & mElectriccondition & "' "
                                stsql += " And Conditiontype='2' "
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = stsql
                                    .Connection = myConn
                                    mySqldr = .ExecuteReader
                                End With
                                mySqldr.Read()
                                ' The highest Endquan for the condition is converted to Integer
                                ' before it is compared.
                                mMaxendquan = mySqldr.Item("Maxendquan")
                                ' Above the top bound, the row with the largest Paymoney is used.
                                ' Otherwise the smallest is used. With ranges 0–100 and 101–200, a
                                ' meter of 250 takes the largest, while 100.5 falls between
                                ' ranges, is not above 200, and takes the smallest.
                                If mMeter > mMaxendquan Then
                                    mySqldr.Close()
                                    stsql = "Select * From View_condition "
                                    stsql = stsql & " Where Conditioncode='" & mElectriccondition & "' "
                                    stsql += " And Conditiontype='2' "
                                    stsql += " And Paymoney = (Select MAX(Paymoney) From View_condition "
                                    stsql = stsql & " Where Conditioncode='" & mElectriccondition & "' "
                                    stsql += " And Conditiontype='2') "
                                    With myCmd
                                        .CommandType = CommandType.Text
                                        .CommandText = stsql
                                        .Connection = myConn
                                        mySqldr = .ExecuteReader
                                    End With
                                    mySqldr.Read()
                                    If mySqldr.HasRows = True Then
                                        If mySqldr.Item("Conditionpaytype") = "1" Then
                                            mPaymoney = mySqldr.Item("Paymoney") * mMeter
                                            mElectricratemain = mySqldr.Item("Paymoney")

                                        ElseIf mySqldr.Item("Conditionpaytype") = "2" Then
                                            mPaymoney = mySqldr.Item("Paymoney")
                                            mElectricratemain = 0
                                        End If

                                    End If
                                Else
                                    mySqldr.Close()
                                    stsql = "Select * From View_condition "
                                    stsql = stsql & " Where Conditioncode='" & mElectriccondition & "' "
                                    stsql += " And Conditiontype='2' "
                                    stsql += " And Paymoney = (Select MIN(Paymoney) From View_condition "
                                    stsql = stsql & " Where Conditioncode='" & mElectriccondition & "' "
                                    stsql += " And Conditiontype='2') "
                                    With myCmd
                                        .CommandType = CommandType.Text
                                        .CommandText = stsql
                                        .Connection = myConn
                                        mySqldr = .ExecuteReader
                                    End With
                                    mySqldr.Read()
                                    If mySqldr.HasRows = True Then
                                        If mySqldr.Item("Conditionpaytype") = "1" Then
                                            mPaymoney = mySqldr.Item("Paymoney") * mMeter
                                            mElectricratemain = mySqldr.Item("Paymoney")

                                        ElseIf mySqldr.Item("Conditionpaytype") = "2" Then
                                            mPaymoney = mySqldr.Item("Paymoney")
                                            mElectricratemain = 0
                                        End If

                                    End If
                                End If

                            End If
                            ' This closes the reader left open by whichever lookup ran last in the
                            ' non-step path.
                            mySqldr.Close()
                        End If
                        '-- เกณฑ์การเรียกเก็บ 
                End Select
            End If

            ' The result is assigned before the connection is closed, so a failure on close still
            ' reaches the Catch, where the message is shown.
            CalcMoney = mPaymoney
            myConn.Close()

        Catch ex As Exception
            ' The error is shown with the mErrorMsg prefix. The function result stays unassigned,
            ' so callers get Nothing.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Function

    ''' <summary>
    ''' This doubles single quotes so a value such as O'Neil becomes O''Neil inside a quoted
    ''' literal. Nothing becomes an empty string.
    ''' </summary>
    Private Function EscapeSqlLiteral(ByVal value As String) As String
        If value Is Nothing Then Return ""
        ' MySQL treats backslash as an escape character in string literals, so backslashes are
        ' doubled only for provider 2, before the quotes are handled.
        If myDatabasetype = 2 Then value = value.Replace("\", "\\")
        Return value.Replace("'", "''")
    End Function
End Class
