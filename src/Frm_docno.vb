' Lets a user view and edit one row of document-numbering settings in the Docno table: fifteen
' pairs of a reference text and a running number. On load the form localizes itself from a
' language file, then checks the user's rights in the Permission table, then fills the controls
' from Docno. Each database step builds its own connection and command for the provider chosen by
' myDatabasetype, and these are stored in the shared myConn and myCmd. Saving writes every pair
' back in one transaction and closes the form only after a commit.
Imports System.IO
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Public Class Frm_docno
    Dim mCanopen As String = "Y"
    Dim mCanadd As String = "Y"
    Dim mFormtext As String = ""

    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mSaved As Boolean = False

    ''' <summary>
    ''' Language is applied before the permission check, so any error message that check shows uses
    ''' the localized mErrorMsg. The form text is captured after SetLanguage, so it holds the
    ''' translated caption.
    ''' </summary>
    Private Sub Frm_docno_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        CreateLanguageFileNoGrid(Me, TabControl)
        SetLanguage()
        mFormtext = Me.Text
        CleckPermission()
        ' Closing here skips ShowDocno. When no Permission row exists, or the check fails,
        ' mCanopen keeps its default "Y" and the form opens.
        If mCanopen = "N" Then
            Me.Close()
            Exit Sub
        End If

        ShowDocno()

    End Sub

    ''' <summary>
    ''' Each line of the form's .ns file is comma-split, and its first field picks a handler. For
    ''' example, "MSG,ADD,..." replaces mAddMsg with the text ShowLangMSG returns. Lines with an
    ''' unknown type are ignored.
    ''' </summary>
    Private Sub SetLanguage()
        Dim mFilename As String
        mFilename = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not File.Exists(mFilename) Then
            Exit Sub
        End If
        Dim mLineOfText As String
        Dim mSplit() As String
        Dim mType As String
        Using mReader As StreamReader = File.OpenText(mFilename)
            mLineOfText = mReader.ReadLine
            While Not mLineOfText Is Nothing
                mSplit = Split(mLineOfText, ",")
                mType = Trim(mSplit(0))
                If mType = "LAB" Or mType = "BTN" Or mType = "CHB" Or mType = "TOT" _
                Or mType = "GRB" Or mType = "TAB" Then
                    Call ShowLangText(Me, TabControl, ToolTip, mSplit)
                End If

                If mType = "RBT" Then
                    Call ShowLangRadio(Me, TabControl, mSplit)
                End If

                If mType = "FRM" Then
                    Call ShowLangForm(Me, mSplit)
                End If

                If mType = "TST" Or mType = "TSP" Then
                    Call ShowLangToolStrip(Me, mSplit)
                End If

                If mType = "MSG" Then
                    If mSplit(1) = "ADD" Then mAddMsg = ShowLangMSG(mSplit(1), mSplit)
                    If mSplit(1) = "ERR" Then mErrorMsg = ShowLangMSG(mSplit(1), mSplit)
                End If
                mLineOfText = mReader.ReadLine
                ' At end of file ReadLine returns Nothing, and VB's Trim turns that into an empty
                ' string. So the loop stops at the end of the file or at the first blank line, and
                ' any lines after a blank line are never read.
                If Trim(mLineOfText).Length = 0 Then Exit While
            End While
            mReader.Close()
        End Using
    End Sub

    Private Function AddParam(ByVal pName As String, ByVal pValue As Object) As String
        myCmd.Parameters.AddWithValue("@" & pName, pValue)
        If myDatabasetype = 0 Then
            Return "?"
        End If
        Return "@" & pName
    End Function

    ''' <summary>
    ''' Looks up the row for the current user and this form's Name, and copies its Canopen and
    ''' Canadd flags, upper-cased. A "N" in Canadd disables the Save button, and SaveData and
    ''' AddData also check it.
    ''' </summary>
    Private Sub CleckPermission()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Dim strSql As String = ""
        Dim mFormname As String = Me.Name
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            strSql = "Select * From Permission Where Usercode=" & AddParam("Usercode", myUserCode) & " "
            strSql = strSql & "And Formname=" & AddParam("Formname", mFormname)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ' Read is called before HasRows. Only the first matching row is used, and with no row
            ' both flags stay "Y".
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                If mCanadd = "N" Then
                    ToolStripSave.Enabled = False
                End If
                If mCanopen = "N" Then
                    myConn.Close()
                End If
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the first Docno row into the paired controls: each ...ref column goes to a control's
    ''' Text and each ...run column to its Value. With no row, the controls keep their designer
    ''' values.
    ''' </summary>
    Private Sub ShowDocno()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Dim strSql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            strSql = "Select * From Docno "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                TxtArcoderef.Text = mySqldr.Item("Arcoderef")
                TxtArcoderun.Value = mySqldr.Item("Arcoderun")
                TxtApcoderef.Text = mySqldr.Item("Apcoderef")
                TxtApcoderun.Value = mySqldr.Item("Apcoderun")
                TxtArcarddocref.Text = mySqldr.Item("Arcarddocref")
                TxtArcarddocrun.Value = mySqldr.Item("Arcarddocrun")
                TxtCalccarddocref.Text = mySqldr.Item("Calccarddocref")
                TxtCalccarddocrun.Value = mySqldr.Item("Calccarddocrun")
                TxtBillingdocref.Text = mySqldr.Item("Billingdocref")
                TxtBillingdocrun.Value = mySqldr.Item("Billingdocrun")
                TxtTempdocref.Text = mySqldr.Item("Tempdocref")
                TxtTempdocrun.Value = mySqldr.Item("Tempdocrun")
                TxtTaxdocref.Text = mySqldr.Item("Taxdocref")
                TxtTaxdocrun.Value = mySqldr.Item("Taxdocrun")
                TxtMaintaindocref.Text = mySqldr.Item("Maintaindocref")
                TxtMaintaindocrun.Value = mySqldr.Item("Maintaindocrun")
                TxtArcomplaindocref.Text = mySqldr.Item("Arcomplaindocref")
                TxtArcomplaindocrun.Value = mySqldr.Item("Arcomplaindocrun")
                TxtReservedocref.Text = mySqldr.Item("Reservedocref")
                TxtReservedocrun.Value = mySqldr.Item("Reservedocrun")
                TxtInsuredocref.Text = mySqldr.Item("Insuredocref")
                TxtInsuredocrun.Value = mySqldr.Item("Insuredocrun")
                TxtDepositdocref.Text = mySqldr.Item("Depositdocref")
                TxtDepositdocrun.Value = mySqldr.Item("Depositdocrun")
                TxtPaydocref.Text = mySqldr.Item("Paydocref")
                TxtPaydocrun.Value = mySqldr.Item("Paydocrun")
                TxtAccdatadocref.Text = mySqldr.Item("Accdatadocref")
                TxtAccdatadocrun.Value = mySqldr.Item("Accdatadocrun")
                TxtOtherpaydocref.Text = mySqldr.Item("Otherpaydocref")
                TxtOtherpaydocrun.Value = mySqldr.Item("Otherpaydocrun")
            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Enter and Down arrow move focus forward and Up moves it back, by sending Tab or Shift+Tab.
    ''' F2 saves, F9 closes, and Ctrl+L opens the language editor for this form unless myVersion is
    ''' "SS".
    ''' </summary>
    Private Sub Frm_docno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        Else
            If e.KeyCode = Keys.F2 Then
                SaveData()
            End If
            If e.KeyCode = Keys.F9 Then
                Me.Close()
            End If
            If e.Control And e.KeyCode = Keys.L Then
                If myVersion <> "SS" Then
                    ' The language form receives this form's name through the shared
                    ' myFormParameterStrA rather than through a constructor argument.
                    myFormParameterStrA = Me.Name
                    Dim myform As New Frm_language
                    myform.Location = New Point(myScreenX, myScreenY)
                    myform.ShowDialog()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Swallows the Enter character after KeyDown has already turned it into a Tab, so no control
    ''' also receives it.
    ''' </summary>
    Private Sub Frm_docno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub

    Private Sub SaveData()
        If mCanadd = "N" Then Exit Sub
        AddData()
        ' The form closes only after a committed update. When the user answers No or the update
        ' fails, it stays open.
        If Not mSaved Then Exit Sub
        Me.Close()
    End Sub

    ''' <summary>
    ''' mSaved is cleared first so that a success left over from an earlier call cannot make
    ''' SaveData close the form. The user must then confirm with mAddMsg before anything is written.
    ''' </summary>
    Private Sub AddData()
        mSaved = False
        If mCanadd = "N" Then Exit Sub
        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Dim strSql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Every column is written under one ReadCommitted transaction, so either all fifteen
            ' pairs are stored or none are.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            ' The statement has no Where clause, so it sets these columns on every row of Docno.
            ' The ...ref texts are passed as parameters, while each ...run value is placed
            ' straight into the SQL text. For example, a value of 15 gives "Arcoderun=15,".
            ' Because of this, only the ref parameters take part in OleDb's positional matching.
            strSql = "Update Docno Set "
            strSql = strSql & "Arcoderef=" & AddParam("Arcoderef", TxtArcoderef.Text) & ","
            strSql = strSql & "Arcoderun=" & TxtArcoderun.Value & ","
            strSql = strSql & "Apcoderef=" & AddParam("Apcoderef", TxtApcoderef.Text) & ","
            strSql = strSql & "Apcoderun=" & TxtApcoderun.Value & ","
            strSql = strSql & "Arcarddocref=" & AddParam("Arcarddocref", TxtArcarddocref.Text) & ","
            strSql = strSql & "Arcarddocrun=" & TxtArcarddocrun.Value & ","
            strSql = strSql & "Calccarddocref=" & AddParam("Calccarddocref", TxtCalccarddocref.Text) & ","
            strSql = strSql & "Calccarddocrun=" & TxtCalccarddocrun.Value & ","
            strSql = strSql & "Billingdocref=" & AddParam("Billingdocref", TxtBillingdocref.Text) & ","
            strSql = strSql & "Billingdocrun=" & TxtBillingdocrun.Value & ","
            strSql = strSql & "Tempdocref=" & AddParam("Tempdocref", TxtTempdocref.Text) & ","
            strSql = strSql & "Tempdocrun=" & TxtTempdocrun.Value & ","
            strSql = strSql & "Taxdocref=" & AddParam("Taxdocref", TxtTaxdocref.Text) & ","
            strSql = strSql & "Taxdocrun=" & TxtTaxdocrun.Value & ", "
            strSql = strSql & "Maintaindocref=" & AddParam("Maintaindocref", TxtMaintaindocref.Text) & ","
            strSql = strSql & "Maintaindocrun=" & TxtMaintaindocrun.Value & ","
            strSql = strSql & "Arcomplaindocref=" & AddParam("Arcomplaindocref", TxtArcomplaindocref.Text) & ","
            strSql = strSql & "Arcomplaindocrun=" & TxtArcomplaindocrun.Value & ","
            strSql = strSql & "Reservedocref=" & AddParam("Reservedocref", TxtReservedocref.Text) & ","
            strSql = strSql & "Reservedocrun=" & TxtReservedocrun.Value & ","
            strSql = strSql & "Insuredocref=" & AddParam("Insuredocref", TxtInsuredocref.Text) & ","
            strSql = strSql & "Insuredocrun=" & TxtInsuredocrun.Value & ","
            strSql = strSql & "Depositdocref=" & AddParam("Depositdocref", TxtDepositdocref.Text) & ","
            strSql = strSql & "Depositdocrun=" & TxtDepositdocrun.Value & ","
            strSql = strSql & "Paydocref=" & AddParam("Paydocref", TxtPaydocref.Text) & ","
            strSql = strSql & "Paydocrun=" & TxtPaydocrun.Value & ","
            strSql = strSql & "Accdatadocref=" & AddParam("Accdatadocref", TxtAccdatadocref.Text) & ","
            strSql = strSql & "Accdatadocrun=" & TxtAccdatadocrun.Value & ","
            strSql = strSql & "Otherpaydocref=" & AddParam("Otherpaydocref", TxtOtherpaydocref.Text) & ","
            strSql = strSql & "Otherpaydocrun=" & TxtOtherpaydocrun.Value & " "


            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            myTr.Commit()
            ' mSaved is set only after Commit succeeds. This flag is what lets SaveData close the
            ' form.
            mSaved = True
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' The rollback has its own Try because the failure may have happened before
            ' BeginTransaction. In that case myTr may be Nothing or may belong to an earlier
            ' connection, and a failed rollback is ignored so only the first error is shown.
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' Finally closes the connection on both paths. On success Close runs a second time,
            ' which an already-closed ADO.NET connection accepts.
            myConn.Close()
        End Try
    End Sub
End Class
