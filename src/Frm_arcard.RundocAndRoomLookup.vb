' Part of the AR card form that works out an elapsed age from a date string, fills the document
' number box with the next running number from the Docno table, and looks up a room code. The room
' code comes either from a modal search form or from what was typed. Database access goes through
' shared connection, command and reader fields, chosen by myDatabasetype. The search form passes
' values back through shared parameter strings, so myFormParameterStrB must be set before the
' dialog opens and myFormParameterStrA read after it closes.
Partial Public Class Frm_arcard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the time from mBirthday to now using 365-day years and 30-day months. "Y", "M" or
    ''' "D" give that one part as text, and any other mType gives the labelled phrase. A date that
    ''' cannot be parsed falls back to now, which gives zero days.
    ''' </summary>
    Public Function Birthday(ByVal mBirthday As String, ByVal mType As String)
        Dim Result = ""
        Dim mYear As Integer
        Dim mMonth As Integer
        Dim mDay As Integer
        Dim mDate1 As Date
        Dim mDate2 As Date = Date.Now
        Try
            mDate1 = CDate(mBirthday)
        Catch ex As Exception
            mDate1 = Date.Now
        End Try

        Dim mSumYear As Integer = DateDiff(DateInterval.Year, mDate1, mDate2)
        Dim mSumMonth As Integer = DateDiff(DateInterval.Month, mDate1, mDate2)
        Dim mSumDay As Integer = DateDiff(DateInterval.Day, mDate1, mDate2)
        Dim mData = ""
        ' Example: 400 days gives year 1 because 400/365 is about 1.096. The remainder of 35 then
        ' gives month 1 and day 5. The year is set only when days/365 has a fractional part.
        If (mSumDay / 365) Mod 1 > 0 Then
            mYear = CInt(mSumDay / 365 - (mSumDay / 365) Mod 1)
        End If
        If (mSumDay Mod 365) >= 30 Then
            mMonth = CInt((mSumDay Mod 365) / 30 - ((mSumDay Mod 365) / 30) Mod 1)
        End If
        If (mSumDay Mod 365) > 0 Then
            mDay = (mSumDay Mod 365) - (mMonth * 30)
        End If
        If mYear > 0 And mMonth > 0 And mDay > 0 Then
            Result = mYear & " ปี(Year) " & mMonth & " เดือน(Month) " & mDay & " วัน(Day) "
        ElseIf mYear = 0 And mMonth > 0 And mDay > 0 Then
            Result = mMonth & " เดือน(Month) " & mDay & " วัน(Day) "
        ElseIf mYear > 0 And mMonth = 0 And mDay > 0 Then
            Result = mYear & " ปี(Year) " & mDay & " วัน(Day) "
        ElseIf mYear > 0 And mMonth > 0 And mDay = 0 Then
            Result = mYear & " ปี(Year) " & mMonth & " เดือน(Month) "
        ElseIf mYear = 0 And mMonth = 0 And mDay > 0 Then
            Result = mDay & " วัน(Day) "
        ElseIf mYear > 0 And mMonth = 0 And mDay = 0 Then
            Result = mYear & " ปี(Year) "
        ElseIf mYear = 0 And mMonth > 0 And mDay = 0 Then
            Result = mMonth & " เดือน(Month) "
        ElseIf mYear = 0 And mMonth = 0 And mDay = 0 Then
            ' When every part is zero, the calendar-year count from DateDiff is used instead, or
            ' an empty string if that count is zero too.
            If mSumYear > 0 Then
                Result = mSumYear & " ปี(Year) "
            Else
                Result = ""
            End If
        End If
        If mType = "Y" Then
            If mYear = 0 And mMonth = 0 And mDay = 0 Then
                If mSumYear > 0 Then
                    Return CStr(mSumYear)
                End If
            Else
                Return CStr(mYear)
            End If
        ElseIf mType = "M" Then
            Return CStr(mMonth)
        ElseIf mType = "D" Then
            Return CStr(mDay)
        Else
            Return Result
        End If
        ' Reached only for "Y" when all parts and the calendar-year count are zero.
        Return ""

    End Function

    Private Sub BtnRundoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRundoc.Click
        ' Puts the caption into Add mode and sets mChkrundoc before the number is generated.
        Me.Text = SetMode(mFormtext, "Add")
        mChkrundoc = "Y"
        Rundoc()

    End Sub
    ''' <summary>
    ''' Shows the next document number without changing the counter stored in Docno, and does
    ''' nothing when myRunDoc is "N".
    ''' </summary>
    Private Sub Rundoc()
        Dim sql As String
        If myRunDoc = "N" Then Exit Sub

        ' Values other than 0, 1 or 2 leave whatever connection and command objects were assigned
        ' earlier.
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
        sql = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            sql = "Select * From Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = sql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Only the first Docno row is used: the trimmed prefix followed by RunDigit of the
                ' stored run number plus one.
                Me.TxtArcarddoc.Text = Trim(mySqldr.Item("Arcarddocref")) & RunDigit(mySqldr.Item("Arcarddocrun") + 1)
            End If
            mySqldr.Close()
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try

    End Sub
    Private Sub BtnRefdoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRoomcode.Click
        Dim mForm As New Frm_seekroomcode
        mForm.Location = New Point(129, 101)
        ' The search form reads this mode from the shared parameter, so it must be set before
        ' ShowDialog, and the chosen code comes back in myFormParameterStrA.
        myFormParameterStrB = "ACT"
        mForm.ShowDialog(Me)

        ' A blank result means nothing was picked, so ShowRoomcode is skipped.
        If Trim(myFormParameterStrA).Length > 0 Then
            Call ShowRoomcode(myFormParameterStrA)
        End If

    End Sub


    Private Sub TxtRoomcode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtRoomcode.Leave
        ' Only non-blank text is looked up, and the text is passed on untrimmed.
        If Trim(TxtRoomcode.Text).Length > 0 Then
            Call ShowRoomcode(TxtRoomcode.Text)
        End If
    End Sub


End Class
