' Loads one reserve-money record by document number into the form's controls, and routes saves to
' the add or edit logic. ShowReservemoney opens a fresh connection of the type chosen by
' myDatabasetype and reads the Reservemoney row. It then reuses that connection for a second query
' on Accdatahead to fill the book labels. It shares myConn, myCmd and mySqldr with the rest of the
' class, and sets the window title through SetMode, which SaveData later reads through ChkMode to
' choose between AddData and EditData.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb

Imports MySql.Data
Imports MySql.Data.MySqlClient


Imports DevComponents
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports DevExpress.XtraEditors

Partial Public Class Frm_reservemoney
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Access through OleDb takes positional ? placeholders, while SQL Server and MySQL take named
    ''' ones, so parameters must be added in the same order their markers appear in the query text.
    ''' </summary>
    Private Function ParamMark(ByVal Name As String) As String
        If myDatabasetype = 0 Then Return "?"
        Return "@" & Name
    End Function

    ''' <summary>
    ''' The name always gets an @ prefix; OleDb ignores it and binds by position, so one helper
    ''' serves all three providers.
    ''' </summary>
    Private Sub AddParam(ByVal Cmd As Object, ByVal Name As String, ByVal Value As Object)
        Dim P As IDbDataParameter = DirectCast(Cmd, IDbCommand).CreateParameter()
        P.ParameterName = "@" & Name
        P.Value = Value
        DirectCast(Cmd, IDbCommand).Parameters.Add(P)
    End Sub

    Private Sub ShowReservemoney(ByVal SeekDoc As String)
        If SeekDoc.Length = 0 Then Exit Sub

        ' mChkLoop stays False while the controls are being filled, and is set back to True only
        ' when the whole load succeeds; an exception leaves it False.
        mChkLoop = False

        Select Case myDatabasetype
            Case 0 ' Access  
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1 ' MSSql
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2 ' MySql
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim Str As String = ""

        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Str = "Select * From Reservemoney "
            Str &= " Where Docno=" & ParamMark("Docno") & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Str
                .Connection = myConn
                .Parameters.Clear()
                AddParam(myCmd, "Docno", SeekDoc)

                mySqldr = .ExecuteReader
            End With

            ' Read is called once and its result is not used; HasRows decides whether a record was
            ' found, and only the first row is shown.
            mySqldr.Read()
            Dim T2, T1 As Decimal
            ' Both amounts start at zero, so when no row matches, the reserve boxes are set to
            ' zero instead of keeping the previous record's values.
            T1 = 0
            T2 = 0


            If mySqldr.HasRows = True Then
                Me.Text = SetMode(mFormtext, "Edit")

                ' A DBNull in any of these columns cannot convert to the control's type, so it
                ' throws into the Catch, which shows the message and leaves the form partly
                ' filled.
                TxtDocno.Text = mySqldr.Item("Docno")
                TxtDays.DateTime = mySqldr.Item("Days")
                TxtTimes.Time = mySqldr.Item("Times")
                TxtRoomcode.Text = mySqldr.Item("Roomcode")
                TxtArcarddoc.Text = mySqldr.Item("Arcarddoc")
                TxtDoccode.Text = mySqldr.Item("Doccode")
                TxtDoctitle.Text = mySqldr.Item("Doctitle")
                TxtDocname.Text = mySqldr.Item("Docname")
                TxtDocaddr1.Text = mySqldr.Item("Docaddr1")
                TxtDocaddr2.Text = mySqldr.Item("Docaddr2")
                TxtDoctel.Text = mySqldr.Item("Doctel")
                TxtDocemail.Text = mySqldr.Item("Docemail")
                TxtDocidcard.Text = mySqldr.Item("Docidcard")
                TxtDocbranchcode.Text = mySqldr.Item("Docbranchcode")
                T1 = mySqldr.Item("Recvreserve")
                T2 = mySqldr.Item("Payreserve")
                TxtPart.Text = mySqldr.Item("Part")
                TxtComments.Text = mySqldr.Item("Comments")

                LbAcccode.Text = mySqldr.Item("Acccode")
                LbAccdes.Text = mySqldr.Item("Accdes")
                LbAcctype.Text = mySqldr.Item("Acctype")
                LbPaytype.Text = mySqldr.Item("Paytype")
                TxtRefdoc.Text = mySqldr.Item("Refdoc")

                ' The first reader must be closed before myCmd runs another query on the same open
                ' connection.
                mySqldr.Close()

                ' Header rows are matched on both the reference document and this form's name, so
                ' headers that other forms wrote for the same document number are skipped.
                Str = "Select * From Accdatahead "
                Str &= " Where Refdoc=" & ParamMark("Refdoc") & " "
                Str &= " And Frmsrc='" & Me.Name & "' "

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = Str
                    .Connection = myConn
                    .Parameters.Clear()
                    AddParam(myCmd, "Refdoc", TxtDocno.Text)

                    mySqldr = .ExecuteReader
                End With

                mySqldr.Read()

                If mySqldr.HasRows = True Then


                    LbBookcode.Text = mySqldr.Item("Bookcode")
                    LbBookdes.Text = mySqldr.Item("Bookdes")
                    LbBookname.Text = mySqldr.Item("Bookname")
                    LbBookacc.Text = mySqldr.Item("Bookacc")

                Else

                    LbBookcode.Text = ""
                    LbBookdes.Text = ""
                    LbBookname.Text = ""
                    LbBookacc.Text = ""

                End If
                mySqldr.Close()


            End If
            mySqldr.Close()
            ' The amounts are applied after the readers are closed, from the values captured above
            ' or from the zero defaults.
            TxtRecvreserve.Value = T1
            TxtPayreserve.Value = T2
            myConn.Close()

            mChkLoop = True
        Catch ex As Exception

            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()

        End Try

    End Sub

    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub
    Private Sub SaveData()
        ' Saving is skipped only when the user has neither add nor edit rights.
        If mCanadd = "N" And mCanedit = "N" Then Exit Sub

        ' ChkMode reads the mode from the window title, which ShowReservemoney sets to Edit after
        ' loading a record; only "A" goes to AddData, and any other result goes to EditData.
        Select Case ChkMode(Me.Text)
            Case "A"
                AddData()

            Case Else

                EditData()
        End Select

    End Sub

End Class
