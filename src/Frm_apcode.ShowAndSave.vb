' Loads one Apcode record by its code into the form's text boxes and picture box, then looks up
' that record's group in the Apgroupcode table to fill the group combo box. The connection,
' command and reader are shared fields, built here for OleDb, SQL Server or MySQL according to
' myDatabasetype. ComboApgroupcode is filled as "code = description", and GetApgroupcode parses
' the code back out. Saving goes to AddData or EditData according to the mode that ChkMode reads
' from the form title.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDB
Imports System.Data.SqlClient
Imports System.IO

Partial Public Class Frm_apcode
    Inherits System.Windows.Forms.Form

#Region " Method "
    Private Sub ShowApcode(ByVal SeekCode As String)
        ' An empty code returns at once, so the connection and the form are left untouched.
        If SeekCode.Length = 0 Then Exit Sub
        ' 0 selects OleDb, 1 SqlClient and 2 MySQL; any other value keeps the earlier connection
        ' and command objects.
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
        Dim SQL As String = ""
        Try
            With myConn
                ' An open connection is closed first, because its ConnectionString cannot be
                ' reassigned while it is open.
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            Dim mAccess As Boolean = (myDatabasetype = 0)
            Dim mParam As Object
            ' OleDb binds "?" placeholders by position and ignores parameter names, while the
            ' other providers match "@Apcode" by name.
            SQL = "Select * From Apcode Where Apcode=" & If(mAccess, "?", "@Apcode")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = SQL
                .Connection = myConn
                .Parameters.Clear()
                mParam = .CreateParameter()
                mParam.ParameterName = "@Apcode"
                mParam.Value = SeekCode
                .Parameters.Add(mParam)
                mySqldr = .ExecuteReader
            End With
            ' The result of Read is not checked; HasRows decides whether fields are filled. With
            ' no row, mApgroupcode stays empty for the group query.
            mySqldr.Read()
            Dim mApgroupcode As String = ""
            If mySqldr.HasRows = True Then
                Me.Text = SetMode(mFormtext, "Edit")
                TxtApcode.Text = mySqldr.Item("Apcode")
                TxtAptitle.Text = mySqldr.Item("Aptitle")
                TxtApname.Text = mySqldr.Item("Apname")
                mApgroupcode = mySqldr.Item("Apgroupcode")
                TxtApaddr1.Text = mySqldr.Item("Apaddr1")
                TxtApaddr2.Text = mySqldr.Item("Apaddr2")
                TxtAptel.Text = mySqldr.Item("Aptel")
                TxtApfax.Text = mySqldr.Item("Apfax")
                TxtApemail.Text = mySqldr.Item("Apemail")
                TxtApwebsite.Text = mySqldr.Item("Apwebsite")
                TxtApbirthday.Text = mySqldr.Item("Apbirthday")
                TxtApidcard.Text = mySqldr.Item("Apidcard")
                TxtApbranchcode.Text = mySqldr.Item("Apbranchcode")
                TxtApcontactname1.Text = mySqldr.Item("Apcontactname1")
                TxtApcontacttel1.Text = mySqldr.Item("Apcontacttel1")
                TxtApcontactdes1.Text = mySqldr.Item("Apcontactdes1")
                TxtApcontactname2.Text = mySqldr.Item("Apcontactname2")
                TxtApcontacttel2.Text = mySqldr.Item("Apcontacttel2")
                TxtApcontactdes2.Text = mySqldr.Item("Apcontactdes2")
                TxtComments.Text = mySqldr.Item("Comments")
                ' Appicture can be DBNull, so the picture is cleared rather than converted.
                If Not IsDBNull(mySqldr.Item("Appicture")) Then
                    mImmages = mySqldr.Item("Appicture")
                    mBitConvert = mySqldr.Item("Appicture")
                    Picture.Image = ConvertToImage(mImmages)
                Else
                    Picture.Image = Nothing
                End If
            End If
            ' The reader must be closed before the same command and connection run the group
            ' query.
            mySqldr.Close()
            SQL = "Select * From Apgroupcode Where Apgroupcode=" & If(mAccess, "?", "@Apgroupcode")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = SQL
                .Connection = myConn
                .Parameters.Clear()
                mParam = .CreateParameter()
                mParam.ParameterName = "@Apgroupcode"
                mParam.Value = mApgroupcode
                .Parameters.Add(mParam)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' The "code = description" format here is what GetApgroupcode splits on.
                ComboApgroupcode.Text = mySqldr.Item("Apgroupcode") & " = " & mySqldr.Item("Apgroupdes")
            End If
            mySqldr.Close()
            myCmd.Parameters.Clear()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Image.FromStream needs its stream open for the image's lifetime, so the image is copied into
    ''' a new Bitmap that outlives the disposed stream.
    ''' </summary>
    Private Shared Function ConvertToImage(ByVal imageObj As Object) As Image
        Dim mImageData As Byte()
        mImageData = imageObj
        Dim mMS As New MemoryStream(mImageData)
        Using (mMS)
            Using mImg As Image = Image.FromStream(mMS)
                Return New Bitmap(mImg)
            End Using
        End Using
    End Function

    Public Function GetApgroupcode() As String
        Dim mRow As Integer = 0
        Dim mApgroupcode As String = ""
        ' Mid is 1-based, and the scan runs downward while each "=" found overwrites the result,
        ' so the leftmost "=" wins. For "A01 = Local", "=" is at 5 and Mid(text, 1, 3) gives
        ' "A01". Text with no "=" returns "".
        For mRow = ComboApgroupcode.Text.Length - 1 To 1 Step -1
            If Mid(ComboApgroupcode.Text, mRow, 1) = "=" Then
                mApgroupcode = Mid(ComboApgroupcode.Text, 1, mRow - 2)
            End If
        Next
        Return mApgroupcode
    End Function

#End Region

#Region " Button "
    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub

    Private Sub SaveData()
        ' Saving stops only when both the add and the edit permission are "N".
        If mCanadd = "N" And mCanedit = "N" Then Exit Sub
        ' "A" from the form title means add mode; every other mode edits. ShowApcode sets the
        ' title to Edit when a record is found.
        Select Case ChkMode(Me.Text)
            Case "A"
                AddData()
            Case Else
                EditData()
        End Select
    End Sub
#End Region

End Class
