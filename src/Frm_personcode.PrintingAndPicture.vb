Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report

Partial Public Class Frm_personcode
    Inherits System.Windows.Forms.Form

#Region "Function"
    ''' <summary>
    ''' Runs the report: "P" previews it, and any other value opens the report designer. Each mode
    ''' first checks its own permission flag (mCanprint or mCandesign) and returns quietly when that
    ''' flag is "N".
    ''' </summary>
    Private Sub PrintData(mChkprintdata As String)
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then
                Exit Sub
            End If
        Else
            If mCandesign = "N" Then
                Exit Sub
            End If
        End If
        ' Picks the connection class from myDatabasetype: 0 is OleDb, 1 is SQL Server and 2 is
        ' MySQL. Any other value leaves myConn as it already was.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select

        Dim rep As New StiReport()
        Dim mFileName As String
        Dim Mydataset As DataSet
        Dim strsql As String

        mFileName = myReportPath & "\Rep_personcode.mrt"
        strsql = ""
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                ' An ADO.NET connection's string cannot be changed while it is open, so a
                ' connection left open is closed before it is reused.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            strsql = "Select * From " & "Personcode "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(strsql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(strsql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(strsql, myConn)
            End Select
            Mydataset = New DataSet
            ' The filled table is named Personcode, and RegData later hands the report the dataset
            ' with that table name.
            myAdapter.Fill(Mydataset, "Personcode")


            ' Only preview refuses an empty table. Design mode still opens the designer when there
            ' are no rows, so a layout can be edited without data.
            If mChkprintdata = "P" Then
                If Mydataset.Tables("Personcode").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    myConn.Close()
                    Exit Sub
                End If
            End If
            rep.ScriptLanguage = StiReportLanguageType.VB

            rep.Load(mFileName)
            ' The report variables are set after Compile, through the report's indexer.
            rep.Compile()
            rep("Companyname") = myCompanyName
            rep("Printname") = myUserName
            rep.RegData(Mydataset)

            If mChkprintdata = "P" Then
                rep.Show()
            Else
                rep.Design()
            End If
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Runs on every path, including the early exit for an empty table. Closing an ADO.NET
            ' connection that is already closed is harmless.
            Cursor.Current = Cursors.Default : myConn.Close()
        End Try
    End Sub
#End Region

    Private Sub BtnOpenFile_Click(sender As Object, e As EventArgs) Handles BtnOpenFile.Click
        OpenFileDialog.Filter = "Jpg files (*.jpg)|*.jpg|Png files (*.png)|*.png|Bitmap files(*.bmp)|*.bmp|Gif files(*.gif)|*.gif|All files (*.*)|*.*"
        OpenFileDialog.FilterIndex = 1

        OpenFileDialog.ShowDialog()
        mPathfile = OpenFileDialog.FileName
        ' A cancelled dialog leaves FileName empty, so the current picture stays.
        If mPathfile.Length > 0 Then
            Dim oldImage As Image = Personpicture.Image
            ' Image.FromFile keeps the file locked while the image lives. The old image is
            ' disposed only after the new one has replaced it, so the box never shows a disposed
            ' image.
            Personpicture.Image = Image.FromFile(mPathfile)
            If oldImage IsNot Nothing Then oldImage.Dispose()
        End If
        ' Cleared so the next dialog opens with no file name already filled in.
        OpenFileDialog.FileName = ""
    End Sub

    Private Sub BtnClearImg_Click(sender As Object, e As EventArgs) Handles BtnClearImg.Click
        If Personpicture.Image Is Nothing Then
            Exit Sub
        End If
        If MessageBox.Show(mDeletePicture, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' Disposing releases the image and its file lock. Clearing mPathfile keeps a stale path
        ' from standing for a picture that is gone.
        Personpicture.Image.Dispose()
        Personpicture.Image = Nothing
        mPathfile = ""
    End Sub
End Class
