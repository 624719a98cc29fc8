' Loads one room record by its code into the form's controls and turns its room type, floor and
' building codes into "code = description" text through follow-up lookups on the same open
' connection. It also previews or designs a Stimulsoft report over the whole Roomcode table, and
' lets the user load or clear the room picture. Both data paths pick the provider from
' myDatabasetype (0 OleDb, 1 SQL Server, 2 MySQL), open it with myStrConn, and share the
' form-level myConn, myCmd, mySqldr and myAdapter fields. A picture chosen from disk is remembered
' in mPathfile, and clearing the picture resets it.
Imports System.IO
Imports Stimulsoft.Report
Partial Public Class Frm_roomcode
    Inherits System.Windows.Forms.Form

#Region "Clear and Show data"

    ''' <summary>
    ''' An empty code returns without touching the form. If no row matches, the controls and the
    ''' title keep whatever they showed before.
    ''' </summary>
    Private Sub ShowRoomcode(ByVal SeekCode As String)

        If SeekCode.Length = 0 Then Exit Sub
        ' For a value outside 0 to 2, myConn and myCmd keep the instances they already held.
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection : myCmd = New OleDb.OleDbCommand
            Case 1 : myConn = New SqlClient.SqlConnection : myCmd = New SqlClient.SqlCommand
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection : myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Dim mySql As String = ""
        Try
            With myConn
                ' The connection string can only be changed on a closed connection, so an open
                ' connection left by an earlier call is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mySql = "Select * From Roomcode" & _
                    " Where Roomcode=@SeekCode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                ' The same command object serves all four queries, and each one carries exactly
                ' one @SeekCode value.
                SetSeekParameter(myCmd, SeekCode)
                mySqldr = .ExecuteReader()
            End With

            Dim RoomtypeCode, FloorCode, BuildCode As String


            ' HasRows reports whether the result set has rows, whatever Read returned, so the
            ' single Read positions the reader on the match before the check.
            mySqldr.Read()
            RoomtypeCode = ""
            FloorCode = ""
            BuildCode = ""
            If mySqldr.HasRows = True Then
                Me.Text = SetMode(mFormtext, "Edit")

                ' These columns are assigned without a DBNull check, so a null here raises an
                ' error that ends up in the Catch block.
                TxtRoomcode.Text = mySqldr.Item("Roomcode")
                TxtRoomname.Text = mySqldr.Item("Roomname")
                TxtRefdoc.Text = mySqldr.Item("Refdoc")

                If Not IsDBNull(mySqldr.Item("Roompicture")) Then

                    ' The raw byte array is kept in both fields, and only the decoded copy goes to
                    ' the PictureBox.
                    mImmages = mySqldr.Item("Roompicture")
                    mBitConvert = mySqldr.Item("Roompicture")
                    Picture.Image = ConvertToImage(mImmages)
                Else
                    Picture.Image = Nothing
                End If

                RoomtypeCode = mySqldr.Item("Roomtypecode")
                FloorCode = mySqldr.Item("Floorcode")
                BuildCode = mySqldr.Item("Buildcode")

                TxtPrice.Value = mySqldr.Item("Price")

                ' Status codes map to combo positions 0 to 4, for example "RSV" gives index 2. Any
                ' other code leaves the previous selection in place.
                If mySqldr.Item("Roomstatus") = "EMP" Then
                    ComboRoomstatus.SelectedIndex = 0
                ElseIf mySqldr.Item("Roomstatus") = "OCC" Then
                    ComboRoomstatus.SelectedIndex = 1
                ElseIf mySqldr.Item("Roomstatus") = "RSV" Then
                    ComboRoomstatus.SelectedIndex = 2
                ElseIf mySqldr.Item("Roomstatus") = "VAC" Then
                    ComboRoomstatus.SelectedIndex = 3
                ElseIf mySqldr.Item("Roomstatus") = "NUS" Then
                    ComboRoomstatus.SelectedIndex = 4
                End If
                TxtComments.Text = mySqldr.Item("Comments")

                ' The reader must be closed before myCmd runs again on the same connection. A
                ' lookup with no match leaves that combo's text unchanged.
                mySqldr.Close()
                mySql = "Select * From Roomtypecode" & _
                        " Where Roomtypecode=@SeekCode "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myConn
                    SetSeekParameter(myCmd, RoomtypeCode)
                    mySqldr = .ExecuteReader()
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    ComboRoomtypecode.Text = mySqldr.Item("Roomtypecode") & " = " & mySqldr.Item("Roomtypedes")
                End If
                mySqldr.Close()

                mySql = "Select * From Floorcode" & _
                        " Where Floorcode=@SeekCode "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myConn
                    SetSeekParameter(myCmd, FloorCode)
                    mySqldr = .ExecuteReader()
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    ComboFloorcode.Text = mySqldr.Item("Floorcode") & " = " & mySqldr.Item("Floordes")
                End If
                mySqldr.Close()

                mySql = "Select * From Buildcode" & _
                        " Where Buildcode=@SeekCode "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myConn
                    SetSeekParameter(myCmd, BuildCode)
                    mySqldr = .ExecuteReader()
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    ComboBuildcode.Text = mySqldr.Item("Buildcode") & " = " & mySqldr.Item("Builddes")
                End If
                mySqldr.Close()
            End If
            ' This covers the no-row case, where the reader is still open. Calling Close on a
            ' reader that is already closed does no harm.
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Going through IDbCommand lets one routine serve all three providers. Clearing the parameters
    ''' first drops the previous query's value.
    ''' </summary>
    Private Shared Sub SetSeekParameter(ByVal cmd As IDbCommand, ByVal value As String)
        cmd.Parameters.Clear()
        Dim prm As IDbDataParameter = cmd.CreateParameter()
        prm.ParameterName = "@SeekCode"
        prm.Value = value
        cmd.Parameters.Add(prm)
    End Sub
    ''' <summary>
    ''' Throws if the value is not a byte array. The decoded image is copied into a new Bitmap
    ''' because images read from a stream need that stream to stay alive, and here the stream is
    ''' disposed when the Using blocks exit.
    ''' </summary>
    Private Shared Function ConvertToImage(ByVal imageObj As Object) As Image
        Dim arr As Byte() = CType(imageObj, Byte())
        Dim ms As New MemoryStream(arr)
        Using (ms)
            Using img As Image = Image.FromStream(ms)
                Return New Bitmap(img)
            End Using
        End Using

    End Function

#End Region

#Region "Report"

    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub
    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub
    ''' <summary>
    ''' "P" opens a preview, and any other value opens the report designer. A permission flag of "N"
    ''' stops each mode before any database work starts.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If

        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection
            Case 1 : myConn = New SqlClient.SqlConnection
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim StiReport1 As New StiReport
        Dim myReportFile As String = myReportPath & "\" & "Rep_roomcode.mrt"
        Dim mySql As String = ""
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()

            End With
            mySql = "Select * From Roomcode "
            ' The adapter type matches the connection type created above, so the command can run
            ' on myConn.
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySql, myConn)
            End Select


            Dim myDS As New DataSet()
            myAdapter.Fill(myDS, "Roomcode")

            ' Only preview stops when the table is empty. The designer still opens with no rows,
            ' so the layout can still be edited.
            If mChkprintdata = "P" Then
                If myDS.Tables("Roomcode").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    myConn.Close()
                    Exit Sub
                End If
            End If

            StiReport1.ScriptLanguage = StiReportLanguageType.VB
            StiReport1.Load(myReportFile)
            StiReport1.Compile()
            ' The company and user names are passed as report variables after Compile, and the
            ' room rows are registered as the report's data just before it is shown.
            StiReport1("Companyname") = myCompanyName
            StiReport1("Printname") = myUserName
            StiReport1.RegData(myDS)
            If mChkprintdata = "P" Then
                StiReport1.Show()
            Else
                StiReport1.Design()
            End If

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Finally resets the cursor and closes the connection after success, after the early
            ' exit for no rows, and after an error. The repeated Close does no harm.
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try

    End Sub
#End Region

    Private Sub BtnOpenFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOpenFile.Click

        ' FilterIndex 1 makes the JPG filter the default choice.
        OpenFileDialog.Filter = "Jpg files (*.jpg)|*.jpg|Png files (*.png)|*.png|Bitmap files(*.bmp)|*.bmp|Gif files(*.gif)|*.gif|All files (*.*)|*.*"
        OpenFileDialog.FilterIndex = 1
        OpenFileDialog.ShowDialog()
        ' FileName is reset after each use, so a cancelled dialog yields an empty path and the
        ' picture stays as it was.
        mPathfile = OpenFileDialog.FileName

        If mPathfile.Length > 0 Then
            Dim oldImage As Image = Picture.Image
            ' Image.FromFile keeps the file locked until this image is disposed. The old image is
            ' disposed only after the PictureBox has moved on to the new one.
            Picture.Image = Image.FromFile(mPathfile)
            If oldImage IsNot Nothing Then oldImage.Dispose()
        End If

        OpenFileDialog.FileName = ""

    End Sub
    Private Sub BtnClearImg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClearImg.Click

        ' There is nothing to clear, so the confirmation prompt is skipped.
        If Picture.Image Is Nothing Then Exit Sub

        If MessageBox.Show(mClearPicMsg, "Message", _
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        ' The image is detached from the PictureBox before it is disposed, so the control never
        ' holds a disposed image. mPathfile is reset so no earlier file path is left behind.
        Dim oldImage As Image = Picture.Image
        Picture.Image = Nothing
        oldImage.Dispose()
        mPathfile = ""

    End Sub
    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtRefdoc.Click

    End Sub
End Class
