' Fills the reserve-money form's account labels, the Doc* text boxes and the book labels from the
' Acccode, Arcode and Bookcode tables. Each lookup method creates a connection and command for the
' provider that myDatabasetype selects (0 OleDb, 1 SQL Server, 2 MySQL), opens it with myStrConn,
' copies the first returned row onto controls, then closes it. The two picker buttons open a modal
' search form and afterwards read the chosen code from myFormParameterStrA. myConn, myCmd and
' mySqldr are reassigned on every lookup and shared by all three methods, so lookups must run one
' at a time.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Partial Public Class Frm_reservemoney
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' A positive payment zeroes the receive amount, so only one of the two amounts holds a value.
    ''' The account labels then default to the first account with Paytype '21'.
    ''' </summary>
    Private Sub TxtPayreserve_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPayreserve.Leave
        If TxtPayreserve.Value > 0 Then
            TxtRecvreserve.Value = 0
            Call ShowAcccode("21")
        End If

    End Sub

    ''' <summary>
    ''' Only "14" and "21" add a Paytype filter; any other mType lists every account. For "21" the
    ''' text becomes "Select * From Acccode  Where Paytype='21'  Order by Acccode". Only the lowest
    ''' Acccode row is displayed.
    ''' </summary>
    Private Sub ShowAcccode(ByVal mType As String)
        ' Any value other than 0, 1 or 2 creates nothing, and the objects left from the previous
        ' lookup are reused.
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

        Dim myds As DataSet
        Dim myStr As String = ""
        Dim mySaldr As OleDbDataReader
        Dim mySsqldr As SqlDataReader
        Dim myMsqldr As MySqlDataReader
        Dim ex As Exception
        Dim i As Integer

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            myStr = "Select * From Acccode "
            If mType = "14" Then
                myStr = myStr & " Where Paytype='14' "
            ElseIf mType = "21" Then
                myStr = myStr & " Where Paytype='21' "
            End If
            myStr = myStr & " Order by Acccode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myStr
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ' Read moves to the first row and HasRows reports whether the query returned any. When
            ' nothing matches, the labels keep their earlier values.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                LbAcccode.Text = mySqldr.Item("Acccode")
                LbAccdes.Text = mySqldr.Item("Accdes")
                LbAcctype.Text = mySqldr.Item("Acctype")
                LbPaytype.Text = mySqldr.Item("Paytype")
            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex
            ' The connection is closed here too, so the next lookup starts from a closed
            ' connection.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub TxtDoccode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDoccode.Leave
    End Sub

    ''' <summary>
    ''' ShowDialog blocks until the search form closes. A blank or whitespace-only
    ''' myFormParameterStrA means nothing was chosen, and the Doc* fields stay as they are.
    ''' </summary>
    Private Sub BtnArcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnArcode.Click
        Dim myFrm As New Frm_seekarcode
        myFrm.Location = New Point(myScreenX, myScreenY)
        myFrm.ShowDialog(Me)
        If Trim(myFormParameterStrA).Length > 0 Then
            Call ShowArcode(myFormParameterStrA)
        End If
    End Sub

    ''' <summary>
    ''' Finds the single Arcode row equal to SeekDoc. If there is no match, the Doc* text boxes are
    ''' left unchanged.
    ''' </summary>
    Private Sub ShowArcode(ByVal SeekDoc As String)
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

        Dim myds As DataSet
        Dim myStr As String = ""
        Dim mySaldr As OleDbDataReader
        Dim mySsqldr As SqlDataReader
        Dim myMsqldr As MySqlDataReader
        Dim ex As Exception
        Dim i As Integer

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' OleDb binds by position through "?", while SqlClient and MySQL bind by the "@Arcode"
            ' name. That is why one AddWithValue call serves all three providers.
            If myDatabasetype = 0 Then
                myStr = "Select * From Arcode Where Arcode =? "
            Else
                myStr = "Select * From Arcode Where Arcode =@Arcode "
            End If
            myStr = myStr & " Order by Arcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myStr
                .Connection = myConn
                ' Clearing the parameters is needed because the command object may carry
                ' parameters from an earlier query.
                .Parameters.Clear()
                .Parameters.AddWithValue("@Arcode", SeekDoc)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                TxtDoccode.Text = mySqldr.Item("Arcode")
                TxtDoctitle.Text = mySqldr.Item("Artitle")
                TxtDocname.Text = mySqldr.Item("Arname")
                TxtDocaddr1.Text = mySqldr.Item("Araddr1")
                TxtDocaddr2.Text = mySqldr.Item("Araddr2")
                TxtDoctel.Text = mySqldr.Item("Artel")
                TxtDocemail.Text = mySqldr.Item("Aremail")
                TxtDocidcard.Text = mySqldr.Item("Aridcard")
                TxtDocbranchcode.Text = mySqldr.Item("Arbranchcode")


            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Uses the same hand-off as the Arcode picker, but with the book search form.
    ''' </summary>
    Private Sub BtnAddbook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddbook.Click
        Dim myFrm As New Frm_seekbookcode
        myFrm.Location = New Point(myScreenX, myScreenY)
        myFrm.ShowDialog(Me)
        If Trim(myFormParameterStrA).Length > 0 Then
            Call ShowBookcode(myFormParameterStrA)
        End If
    End Sub

    ''' <summary>
    ''' An empty SeekCode drops the WHERE clause, so the first book by Bookcode is shown. Unlike the
    ''' other lookups, a missing row clears the labels instead of leaving old values.
    ''' </summary>
    Private Sub ShowBookcode(ByVal SeekCode As String)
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

        Dim myStr As String = ""
        Dim mySaldr As OleDbDataReader
        Dim mySsqldr As SqlDataReader
        Dim myMsqldr As MySqlDataReader
        Dim ex As Exception
        Dim i As Integer

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            myStr = "Select * From Bookcode "
            If SeekCode.Length > 0 Then
                If myDatabasetype = 0 Then
                    myStr = myStr & " Where Bookcode=? "
                Else
                    myStr = myStr & " Where Bookcode=@Bookcode "
                End If
            End If
            myStr = myStr & " Order by Bookcode"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myStr
                .Connection = myConn
                .Parameters.Clear()
                ' The parameter is added only when the WHERE placeholder exists. This keeps the
                ' parameter count equal to the placeholder count.
                If SeekCode.Length > 0 Then .Parameters.AddWithValue("@Bookcode", SeekCode)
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
            myConn.Close()
        Catch ex
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try


    End Sub


End Class
