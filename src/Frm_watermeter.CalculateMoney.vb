' Works out the water charge for one room on one billing document. It uses the water settings on
' the room's Arcardhead row and, for tiered pricing, the quantity bands in View_condition.
' CalcMoney picks provider-specific connection and command objects from myDatabasetype and runs a
' chain of lookups on one open connection. Before each query it clears myCmd's parameters and
' builds the placeholders through AddSqlParam. Besides returning the amount, most pricing paths
' also store the per-unit rate they used in the form field mWaterratemain.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class Frm_watermeter
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds a named parameter to the shared myCmd and returns the text to splice into the SQL. For
    ''' OleDb (type 0) that text is "?", which binds by position, so calls must come in the same
    ''' order as their placeholders appear in the statement. The parameter list must be cleared
    ''' before each new query, or parameters left from the earlier query would still be sent.
    ''' </summary>
    Private Function AddSqlParam(ByVal mName As String, ByVal mValue As Object) As String
        Dim mParam As Object = myCmd.CreateParameter()
        mParam.ParameterName = "@" & mName
        mParam.Value = mValue
        myCmd.Parameters.Add(mParam)
        If myDatabasetype = 0 Then Return "?"
        Return "@" & mName
    End Function

    ''' <summary>
    ''' Declared without a return type, so it returns Object: the computed Decimal on success, or
    ''' Nothing when an exception lands in the Catch block. It always runs the Arcardhead lookup
    ''' first, because its Watertype and Watercondition decide which, if any, View_condition queries
    ''' follow.
    ''' </summary>
    Public Function CalcMoney(ByVal SeekDoc As String, ByVal mRoomcode As String, ByVal mMeter As Decimal)
        Select Case myDatabasetype
            Case Is = 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand

            Case Is = 1
                myConn = New SqlConnection
                myCmd = New SqlCommand

            Case Is = 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand

        End Select
        Dim mStr As String = ""
        Dim mMoney As Decimal = 0
        Dim mWatertaxcalc As String
        Dim mWatertype As String
        Dim mWatercondition As String
        Dim mWaterrate As Decimal
        Dim mWaterfixrate As Decimal
        Try
            ' เปิดการเชื่อมต่อฐานข้อมูล
            With myConn
                ' ConnectionString can only be set on a closed connection, so any open state is
                ' closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mWatertaxcalc = ""
            mWatertype = ""
            mWatercondition = ""
            mWaterrate = 0
            mWaterfixrate = 0
            myCmd.Parameters.Clear()
            ' The room is identified by document and room code together, and only the first
            ' matching row is read. If there is no row, every setting keeps the default assigned
            ' just above, and the charge stays 0.
            mStr = "Select * From Arcardhead Where Arcarddoc=" & AddSqlParam("Arcarddoc", SeekDoc) & " "
            mStr = mStr & " And Roomcode=" & AddSqlParam("Roomcode", mRoomcode) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStr
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' These are direct casts from the reader, so a NULL column raises an exception,
                ' and that goes to the Catch block instead of being priced.
                mWatertaxcalc = mySqldr("Watertaxcalc")
                mWatertype = mySqldr("Watertype")
                mWatercondition = mySqldr("Watercondition")
                mWaterrate = mySqldr("Waterrate")
                mWaterfixrate = mySqldr("Waterfixrate")
            End If
            mySqldr.Close()
            ' หาค่าน้ำตามห้อง
            Dim mWatertypehead As String = ""
            Dim mWatertypemainhead As String = ""
            myCmd.Parameters.Clear()
            ' Reads the same Arcardhead row again just for Watertype. When it is "4",
            ' mWatertypemainhead stays empty; because mWatertype is then "4", none of the branches
            ' below match and the result is 0.
            mStr = "Select * From Arcardhead Where Arcarddoc=" & AddSqlParam("Arcarddoc", SeekDoc) & " "
            mStr = mStr & " And Roomcode=" & AddSqlParam("Roomcode", mRoomcode) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStr
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mWatertypehead = mySqldr("Watertype")
                If mWatertypehead <> "4" Then
                    mWatertypemainhead = mySqldr("Watertype")
                Else
                    mMoney = 0
                End If
            End If
            mySqldr.Close()
            If mWatertypemainhead <> "4" Then
                If mWatertype = "1" Then
                    ' Metered pricing, e.g. rate 12.50 with 20 units gives 250.00.
                    mMoney = mWaterrate * mMeter
                    mWaterratemain = mWaterrate
                ElseIf mWatertype = "2" Then
                    ' Flat charge regardless of usage; mWaterratemain is left as it was.
                    mMoney = mWaterfixrate
                ElseIf mWatertype = "3" Then
                    Dim mWaterpaytype As String = ""
                    myCmd.Parameters.Clear()
                    ' Only the first row's Conditionpaytype is used, and it picks between the
                    ' item-ordered band search and the plain band search below. No row leaves
                    ' mWaterpaytype empty, which takes the Else path.
                    mStr = "Select * From View_condition Where Conditioncode=" & AddSqlParam("Conditioncode", mWatercondition) & " "
                    mStr = mStr & " And Conditiontype='1' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mStr
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        mWaterpaytype = mySqldr("Conditionpaytype")
                    End If
                    mySqldr.Close()
                    If mWaterpaytype = "3" Then
                        myCmd.Parameters.Clear()
                        mStr = "Select * From View_condition Where Conditioncode=" & AddSqlParam("Conditioncode", mWatercondition) & " "
                        mStr = mStr & " And Conditiontype='1' "
                        ' The meter value is put straight into the SQL using the invariant
                        ' culture, so the decimal separator is always "." whatever the machine's
                        ' locale. The band test is inclusive at both ends.
                        mStr = mStr & " And " & mMeter.ToString(System.Globalization.CultureInfo.InvariantCulture) & " Between Beginquan And Endquan  Order by Items "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mStr
                            .Connection = myConn
                            mySqldr = .ExecuteReader
                        End With
                        mySqldr.Read()
                        If mySqldr.HasRows = True Then
                            ' Among the bands that contain the reading, the lowest Items comes
                            ' first. Item 1 is charged as a flat Paymoney; any other item is
                            ' charged per unit, e.g. Paymoney 8 and 30 units give 240.
                            If mySqldr("Items") = 1 Then
                                mMoney = mySqldr("Paymoney")
                                mWaterratemain = mySqldr("Paymoney")
                            Else
                                mMoney = mySqldr("Paymoney") * mMeter
                                mWaterratemain = mySqldr("Paymoney")
                            End If
                        End If
                        mySqldr.Close()
                    Else
                        myCmd.Parameters.Clear()
                        mStr = "Select * From View_condition Where Conditioncode=" & AddSqlParam("Conditioncode", mWatercondition) & " "
                        mStr = mStr & " And Conditiontype='1' "
                        mStr = mStr & " And " & mMeter.ToString(System.Globalization.CultureInfo.InvariantCulture) & " Between Beginquan And Endquan  "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mStr
                            .Connection = myConn
                            mySqldr = .ExecuteReader
                        End With
                        mySqldr.Read()
                        If mySqldr.HasRows = True Then
                            ' Paytype "1" is charged per unit and "2" as a flat amount with a
                            ' recorded rate of 0. Any other paytype leaves the charge at 0.
                            If mySqldr("Conditionpaytype") = "1" Then
                                mMoney = mySqldr("Paymoney") * mMeter
                                mWaterratemain = mySqldr("Paymoney")
                            ElseIf mySqldr("Conditionpaytype") = "2" Then
                                mMoney = mySqldr("Paymoney")
                                mWaterratemain = 0
                            End If
                        Else
                            mySqldr.Close()
                            myCmd.Parameters.Clear()
                            ' Runs when no band contains the reading, either above the top band or
                            ' below or between bands. The highest Endquan tells which case
                            ' applies.
                            mStr = "Select MAX(Endquan) As Maxendquan From View_condition "
                            mStr = mStr & " Where Conditioncode=" & AddSqlParam("Conditioncode", mWatercondition) & " "
                            mStr = mStr & " And Conditiontype='1' "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mStr
                                .Connection = myConn
                                mySqldr = .ExecuteReader
                            End With
                            mySqldr.Read()
                            ' MAX returns NULL when the condition has no bands, and converting
                            ' that to Integer throws, so the error goes to the Catch block.
                            Dim mMaxendquan As Integer = mySqldr("Maxendquan")
                            ' Above the top band, the row with the highest Paymoney is used. For
                            ' example, bands ending at 50 and a reading of 60 take the most
                            ' expensive band's price.
                            If mMeter > mMaxendquan Then
                                mySqldr.Close()
                                myCmd.Parameters.Clear()
                                mStr = "Select * From View_condition "
                                ' Two parameter names are needed because the condition code
                                ' appears twice in one statement. In OleDb they bind in this
                                ' order, outer query first.
                                mStr = mStr & " Where Conditioncode=" & AddSqlParam("Conditioncode1", mWatercondition) & " "
                                mStr = mStr & " And Conditiontype='1' "
                                mStr = mStr & " And Paymoney = (Select MAX(Paymoney) From View_condition "
                                mStr = mStr & " Where Conditioncode=" & AddSqlParam("Conditioncode2", mWatercondition) & " "
                                mStr = mStr & " And Conditiontype='1') "
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = mStr
                                    .Connection = myConn
                                    mySqldr = .ExecuteReader
                                End With
                                mySqldr.Read()
                                If mySqldr.HasRows = True Then
                                    If mySqldr("Conditionpaytype") = "1" Then
                                        mMoney = mySqldr("Paymoney") * mMeter
                                        mWaterratemain = mySqldr("Paymoney")
                                    ElseIf mySqldr("Conditionpaytype") = "2" Then
                                        mMoney = mySqldr("Paymoney")
                                        mWaterratemain = 0
                                    End If
                                End If
                            Else
                                mySqldr.Close()
                                myCmd.Parameters.Clear()
                                mStr = "Select * From View_condition "
                                mStr = mStr & " Where Conditioncode=" & AddSqlParam("Conditioncode1", mWatercondition) & " "
                                mStr = mStr & " And Conditiontype='1' "
                                ' When the reading is not above the top band but falls outside
                                ' every band, the row with the lowest Paymoney is used instead.
                                mStr = mStr & " And Paymoney = (Select MIN(Paymoney) From View_condition "
                                mStr = mStr & " Where Conditioncode=" & AddSqlParam("Conditioncode2", mWatercondition) & " "
                                mStr = mStr & " And Conditiontype='1') "
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = mStr
                                    .Connection = myConn
                                    mySqldr = .ExecuteReader
                                End With
                                mySqldr.Read()
                                If mySqldr.HasRows = True Then
                                    If mySqldr("Conditionpaytype") = "1" Then
                                        mMoney = mySqldr("Paymoney") * mMeter
                                        mWaterratemain = mySqldr("Paymoney")
                                    ElseIf mySqldr("Conditionpaytype") = "2" Then
                                        mMoney = mySqldr("Paymoney")
                                        mWaterratemain = 0
                                    End If
                                End If
                            End If
                        End If
                        ' Closes whichever reader the band search above left open; every inner
                        ' path leaves exactly one reader open at this point.
                        mySqldr.Close()
                    End If
                End If
            End If
            ' Closed on success so the next call starts with a fresh connection.
            myConn.Close()
            Return mMoney
        Catch ex As Exception
            ' The error is shown to the user rather than rethrown, so callers only see Nothing as
            ' the result.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' The connection is also closed on this error path.
            myConn.Close()
        End Try
    End Function

End Class
