Imports DevExpress.XtraCharts
Imports System.data
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns 
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data
Imports MySql.Data.Types
Imports MySql.Data.MySqlClient
Imports System.IO

Partial Public Class Frm_arcode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the customer whose Arcode equals SeekCode into the form, then fills its group combo,
    ''' its contracts grid and its cars grid, all over one connection that is opened here and closed
    ''' at the end. An empty code returns at once. When no row matches, the fields, title and grids
    ''' keep whatever they showed before.
    ''' </summary>
    Public Sub ShowArcode(ByVal SeekCode As String)
        Dim I As Integer
        Dim myDtSet As DataSet
        Dim myCMDtxt As String
        Dim myState As OleDbDataReader
        Dim sqlState As SqlDataReader
        Dim myMysqlState As MySqlDataReader
        ' Holds the group code from the first reader so it can feed the second query after that
        ' reader is closed.
        Dim mystr_argroup As String
        Dim mystr_charge As String
        Dim mystr_contract As String

        If SeekCode.Length = 0 Then
            Exit Sub
        End If

        ' 0 selects OleDb, 1 SqlClient and 2 MySQL; the same choice is repeated below for each
        ' data adapter.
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
        myCMDtxt = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                ' The connection string comes from the form-level myStrConn.
                .ConnectionString = myStrConn
                .Open()
            End With

            ' SqlParam gives "?" for OleDb and "@Arcode" otherwise, so the value is always passed
            ' as a parameter rather than joined into the text.
            myCMDtxt = "Select * From Arcode Where Arcode=" & SqlParam("Arcode") & " "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myCMDtxt
                .Connection = myConn
                .Parameters.Clear()
                ' OleDb binds parameters by position and ignores the name, which works here
                ' because each query has exactly one parameter.
                .Parameters.AddWithValue("@Arcode", SeekCode)
                mySqldr = .ExecuteReader
            End With

            ' Read moves to the first match; HasRows then tells whether any row came back.
            mySqldr.Read()
            mystr_argroup = ""
            mystr_charge = ""
            mystr_contract = ""
            If mySqldr.HasRows = True Then
                ' The title is switched to edit mode only when an existing record was found.
                Me.Text = SetMode(mFormtext, "Edit")
                TxtArcode.Text = mySqldr.Item("Arcode")
                TxtArtitle.Text = mySqldr.Item("Artitle")
                TxtArname.Text = mySqldr.Item("Arname")
                TxtArnickname.Text = mySqldr.Item("Arnickname")
                TxtAraddr1.Text = mySqldr.Item("Araddr1")
                TxtAraddr2.Text = mySqldr.Item("Araddr2")
                TxtArtel.Text = mySqldr.Item("Artel")
                TxtArfax.Text = mySqldr.Item("Arfax")
                TxtAremail.Text = mySqldr.Item("Aremail")
                TxtArwebsite.Text = mySqldr.Item("Arwebsite")
                mystr_argroup = mySqldr.Item("Argroupcode")
                TxtArbranchcode.Text = mySqldr.Item("Arbranchcode")
                ComboNationcode.Text = mySqldr.Item("Nationcode")
                ComboOcccode.Text = mySqldr.Item("Occcode")
                TxtDocbirthday.Text = mySqldr.Item("Arbirthday")
                TxtAridcard.Text = mySqldr.Item("Aridcard")
                TxtArpassport.Text = mySqldr.Item("Arpassport")
                TxtArvisa.Text = mySqldr.Item("Arvisa")
                ' Maps level letters to combo positions, e.g. "C" gives index 2; a value outside A
                ' to F leaves the current selection unchanged.
                If mySqldr.Item("Arlevel") = "A" Then
                    ComboArlevel.SelectedIndex = 0
                Else
                    If mySqldr.Item("Arlevel") = "B" Then
                        ComboArlevel.SelectedIndex = 1
                    Else
                        If mySqldr.Item("Arlevel") = "C" Then
                            ComboArlevel.SelectedIndex = 2
                        Else
                            If mySqldr.Item("Arlevel") = "D" Then
                                ComboArlevel.SelectedIndex = 3
                            Else
                                If mySqldr.Item("Arlevel") = "E" Then
                                    ComboArlevel.SelectedIndex = 4
                                Else
                                    If mySqldr.Item("Arlevel") = "F" Then
                                        ComboArlevel.SelectedIndex = 5
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If

                TxtComments.Text = ""

                If Not IsDBNull(mySqldr.Item("Arpicture")) Then
                    ' The raw picture bytes are kept in two form-level fields as well as being
                    ' decoded for display.
                    mImmages = mySqldr.Item("Arpicture")
                    mBitConvert = mySqldr.Item("Arpicture")
                    Picture.Image = ConvertToImage(mImmages)
                Else
                    Picture.Image = Nothing
                End If
                TxtComments.Text = mySqldr.Item("Comments")
                ' The reader must be closed before the next command runs on the same connection.
                mySqldr.Close()

                myCMDtxt = "Select * From Argroupcode Where Argroupcode=" & SqlParam("Argroupcode") & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = myCMDtxt
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Argroupcode", mystr_argroup)
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    ' Shows code and description together, e.g. group "G1" with description
                    ' "Wholesale" appears as "G1 = Wholesale".
                    ComboArgroupcode.Text = mySqldr.Item("Argroupcode") & " = " & mySqldr.Item("Argroupdes")
                End If
                mySqldr.Close()

                myCMDtxt = "Select * From Arcontract Where Arcode=" & SqlParam("Arcode") & " "
                ' Each adapter gets a newly created command, so its parameter list starts empty
                ' and needs no Clear.
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myCMDtxt, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(myCMDtxt, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myCMDtxt, myConn)
                End Select
                myAdapter.SelectCommand.Parameters.AddWithValue("@Arcode", SeekCode)
                myDtSet = New DataSet
                ' Fill works on the already open connection, and a new DataSet replaces the grid's
                ' earlier source.
                myAdapter.Fill(myDtSet, "Arcontract")
                GridControl.DataSource = myDtSet.Tables("Arcontract")


                myCMDtxt = "Select * From Arcar Where Arcode=" & SqlParam("Arcode") & " "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myCMDtxt, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(myCMDtxt, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myCMDtxt, myConn)
                End Select
                myAdapter.SelectCommand.Parameters.AddWithValue("@Arcode", SeekCode)
                myDtSet = New DataSet
                myAdapter.Fill(myDtSet, "Arcar")
                ' The cars grid is filled the same way as the contracts grid, with the same
                ' SeekCode parameter.
                GridControlCar.DataSource = myDtSet.Tables("Arcar")

            End If

            ' When no row matched, this closes the reader from the first query.
            mySqldr.Close()
            myConn.Close()

        Catch ex As Exception
            ' Any failure in opening, querying or reading fields is shown as a warning prefixed
            ' with mErrorMsg, and the connection is closed.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Builds the placeholder for a named parameter: OleDb needs a bare "?", while SqlClient and
    ''' MySQL take "@" plus the name.
    ''' </summary>
    Private Function SqlParam(ByVal name As String) As String
        If myDatabasetype = 0 Then Return "?"
        Return "@" & name
    End Function

    ''' <summary>
    ''' Turns a byte array from the database into an image. Copying it into a new Bitmap gives an
    ''' image that no longer needs the memory stream, so the stream and the temporary image can both
    ''' be disposed before returning.
    ''' </summary>
    Private Shared Function ConvertToImage(ByVal imageObj As Object) As Image
        Dim bytes() As Byte = CType(imageObj, Byte())
        Dim ms As MemoryStream = New MemoryStream(bytes)
        Using ms
            Using img As Image = Image.FromStream(ms)
                Return New Bitmap(img)
            End Using
        End Using
    End Function

    Private Sub ToolStripPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripPrint.Click
        ' Passes "P" to PrintData.
        PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripDesign.Click
        ' Passes "D" to PrintData, the only difference from the print button.
        PrintData("D")
    End Sub

End Class
