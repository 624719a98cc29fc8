Imports System.IO
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Frm_personcode
    Inherits System.Windows.Forms.Form

        Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
		DeleteData()
	End Sub

	''' <summary>
	''' Removes the row whose code is in TxtPersoncode inside one ReadCommitted transaction. It
	''' first checks that the row exists and stops with mNotFoundMsg when it does not. The form is
	''' cleared only after the commit succeeds.
	''' </summary>
	Private Sub DeleteData()

	Dim mSql As String
	Dim oleDr As OleDb.OleDbDataReader
	Dim oleTr As OleDb.OleDbTransaction
		Dim SqlDr As SqlDataReader
		Dim sqlTr As SqlTransaction
		Dim MyDr As MySqlDataReader
		Dim mysqlTr As MySqlTransaction
		Dim oXcp As Exception
		' A delete right of "N" returns without any message, unlike the blank-code case below.
		If mCandelete = "N" Then
		Exit Sub
	End If

	If Trim(TxtPersoncode.Text).Length = 0 Then
            Call MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
		Exit Sub
	End If

	If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
		Exit Sub
	End If

		Select Case myDatabasetype
			Case 0
				myConn = New OleDb.OleDbConnection
				myCmd = New OleDb.OleDbCommand
			Case 1
				myConn = New SqlConnection
				myCmd = New SqlCommand
			Case 2
				myConn = New MySqlConnection
				myCmd = New MySqlCommand
		End Select

		mSql = ""
		Try
			With myConn
				If .State = ConnectionState.Open Then .Close()
				.ConnectionString = myStrConn
				.Open()
			End With

			myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
			' For OleDb the marker is "?", which binds by position, so the name given in
			' AddPersoncodeParameter only matters for SQL Server and MySQL.
			mSql = "Select * From  Personcode Where Personcode=" & PersoncodeParameter()

			With myCmd
				.CommandType = CommandType.Text
				.CommandText = mSql
				.Connection = myConn
				.Transaction = myTr
				.Parameters.Clear()
				AddPersoncodeParameter(myCmd, Me.TxtPersoncode.Text)
				mySqldr = .ExecuteReader()
			End With

			' HasRows reports whether the lookup matched any row, whatever Read returned.
			mySqldr.Read()
			If mySqldr.HasRows = False Then
				Call MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
				mySqldr.Close()
				myConn.Close()
				Exit Sub
			End If
			mySqldr.Close()


				mSql = "Delete From Personcode "
				' Parameters were cleared after the lookup, so the same single parameter is added
				' again to match this marker.
				mSql = mSql & "Where Personcode=" & PersoncodeParameter()

			With myCmd
				.CommandType = CommandType.Text
				.CommandText = mSql
				.Connection = myConn
				.Transaction = myTr
				.Parameters.Clear()
				AddPersoncodeParameter(myCmd, Me.TxtPersoncode.Text)
				.ExecuteNonQuery()
			End With

			myTr.Commit()
			myConn.Close()
			' Clearing happens after the commit, so a failed delete leaves the record on screen.
			ClearText()

		Catch oXcp
			Call MessageBox.Show(mErrorMsg & oXcp.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
			Try
				' Rollback sits in its own Try so that an error while rolling back cannot escape
				' the handler, and Finally still closes the connection.
				myTr.Rollback()
			Catch
			End Try
		Finally
			myConn.Close()
		End Try

	End Sub

	Private Function PersoncodeParameter() As String
		If myDatabasetype = 0 Then Return "?"
		Return "@Personcode"
	End Function

	''' <summary>
	''' The command is taken as Object and bound late, so one routine serves OleDb, SqlClient and
	''' MySql commands. CreateParameter builds the provider's own parameter type.
	''' </summary>
	Private Shared Sub AddPersoncodeParameter(ByVal oCmd As Object, ByVal mValue As String)
		Dim oParam As Object = oCmd.CreateParameter()
		oParam.ParameterName = "@Personcode"
		oParam.Value = mValue
		oCmd.Parameters.Add(oParam)
	End Sub

        Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
		Me.Close()
	End Sub

        Private Sub TxtPersoncode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPersoncode.Leave
		' Any non-empty text, even spaces alone, triggers a lookup when the field loses focus.
		If TxtPersoncode.Text.Length > 0 Then ShowPersoncode(TxtPersoncode.Text)
	End Sub

        Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
		Dim oSeek As New Frm_seekpersoncode
		oSeek.Location = New Point(myScreenX, myScreenY)
		oSeek.ShowDialog(Me)
		oSeek.Dispose()
		' The code is read from the shared myFormParameterStrA after the dialog closes. A blank
		' value leaves the form unchanged.
		If Trim(myFormParameterStrA).Length > 0 Then ShowPersoncode(myFormParameterStrA)
	End Sub

	''' <summary>
	''' Fills the form from the row matching SeekCode, with no transaction, and switches the caption
	''' to edit mode through SetMode. When no row matches, the fields keep their values and no
	''' message is shown.
	''' </summary>
	Private Sub ShowPersoncode(ByVal SeekCode As String)

	Dim oDtSet As DataSet
	Dim mSql As String
	Dim oleDr As OleDb.OleDbDataReader
		Dim SqlDr As SqlDataReader
		Dim MyDr As MySqlDataReader
	Dim mDepartcode As String
		Dim mArgroupcode As String
		Dim mPrguser As String
		Dim oXcp As Exception

	If SeekCode.Length = 0 Then Exit Sub

		Select Case myDatabasetype
			Case 0
				myConn = New OleDb.OleDbConnection
				myCmd = New OleDb.OleDbCommand
			Case 1
				myConn = New SqlConnection
				myCmd = New SqlCommand
			Case 2
				myConn = New MySqlConnection
				myCmd = New MySqlCommand
		End Select

		mSql = ""
		Try
			With myConn
				If .State = ConnectionState.Open Then .Close()
				.ConnectionString = myStrConn
				.Open()
			End With

			mSql = "Select * From Personcode Where Personcode=" & PersoncodeParameter()

			With myCmd
				.CommandType = CommandType.Text
				.CommandText = mSql
				.Connection = myConn
				.Parameters.Clear()
				AddPersoncodeParameter(myCmd, SeekCode)
				mySqldr = .ExecuteReader()
			End With

			mySqldr.Read()
			mDepartcode = ""
				mArgroupcode = ""
				mPrguser = ""
				If mySqldr.HasRows = True Then
                        ' The caption is built from mFormtext, which Frm_personcode_Load captures
                        ' after the language file has been applied.
                        Text = SetMode(mFormtext, "Edit")

                        Me.TxtPersoncode.Text = mySqldr.Item("Personcode")
                    Me.TxtPersontitle.Text = mySqldr.Item("Persontitle").ToString()
                    Me.TxtPersonname.Text = mySqldr.Item("Personname").ToString()
                    Me.TxtPersonnickname.Text = mySqldr.Item("Personnickname").ToString()
                    Me.TxtPersonidcard.Text = mySqldr.Item("Personidcard").ToString()
                    Me.TxtDepart.Text = mySqldr.Item("Depart").ToString()
                    Me.TxtPositions.Text = mySqldr.Item("Positions").ToString()
                    Me.TxtPersonaddr1.Text = mySqldr.Item("Personaddr1").ToString()
                    Me.TxtPersonaddr2.Text = mySqldr.Item("Personaddr2").ToString()
                    Me.TxtPersontel.Text = mySqldr.Item("Persontel").ToString()
                    Me.TxtPersonfax.Text = mySqldr.Item("Personfax").ToString()
                    Me.TxtPersonmail.Text = mySqldr.Item("Personmail").ToString()
                    Me.TxtPersonwebsite.Text = mySqldr.Item("Personwebsite").ToString()
                ' The raw bytes are kept in mBitConvert so that AddData can write the same picture
                ' again when no new file has been chosen.
                If Not IsDBNull(mySqldr.Item("Personpicture")) Then
                    mImmages = mySqldr.Item("Personpicture")
                    mBitConvert = mySqldr.Item("Personpicture")
                    Personpicture.Image = ConvertToImage(mImmages)
                Else
                    Personpicture.Image = Nothing
                End If
                ' "Y" selects the first item and any other value selects the second. This mirrors
                ' AddData storing only the first character of the combo text.
                If mySqldr.Item("Prguser").ToString() = "Y" Then
                    ComboPrguser.SelectedIndex = 0
                Else
                    ComboPrguser.SelectedIndex = 1
                End If

                Me.TxtPassword.Text = mySqldr.Item("Passwords").ToString()
                    Me.TxtComments.Text = mySqldr.Item("Comments").ToString()

                    mySqldr.Close()

				mSql = "Select * From Argroupcode Where Argroupcode='" & mDepartcode & "' "
				With myCmd
					.CommandType = CommandType.Text
					.CommandText = mSql
					.Connection = myConn
					.Parameters.Clear()
					mySqldr = .ExecuteReader()
				End With
			End If

			myConn.Close()

		Catch oXcp
			Call MessageBox.Show(mErrorMsg & oXcp.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

			myConn.Close()
		End Try

	End Sub

	Private Shared Function ConvertToImage(ByVal imageObj As Object) As Image
	' The cast throws if the column does not hold a byte array. ShowPersoncode's handler then
	' reports the error.
	Dim imageBytes() As Byte = CType(imageObj, Byte())
	Dim ms As New MemoryStream(imageBytes)
		Using ms
			Using oImg As Image = Image.FromStream(ms)
				' GDI+ needs the source stream for the life of an image from FromStream. Copying
				' into a new Bitmap lets the Using blocks dispose the stream safely.
				Return New Bitmap(oImg)
			End Using
		End Using
	End Function

        Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
		' "P" previews the report, while ToolStripDesign passes "D" to open the designer.
		PrintData("P")
	End Sub

        Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
		PrintData("D")
	End Sub

End Class
