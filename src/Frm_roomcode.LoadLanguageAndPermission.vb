#Region "Option Define"
Option Explicit On
#End Region
#Region "Imports Library"
Imports System.IO
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
#End Region
Partial Public Class Frm_roomcode
    Inherits System.Windows.Forms.Form

#Region "Load"

    ''' <summary>
    ''' SetLanguage must run before CleckPermission, because its MSG,ERR line fills mErrorMsg, which
    ''' prefixes any error shown by the permission check; mFormtext is taken after translation, so
    ''' it holds the translated caption.
    ''' </summary>
    Private Sub Frm_roomcode_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '*** Show Language ***'
        CreateLanguageFileNoGrid(Me, TabControl)
        Call SetLanguage()
        mFormtext = Me.Text
        '*** Check Permission ***'
        Call CleckPermission()

        Call ClearText()

    End Sub

    Private Sub SetLanguage()
        Dim Reader As StreamReader
        Dim strFileLanguage As String
        Dim strLine, strLab As String
        Dim arrLangfield() As String
        ' The file is named after the form, e.g. StartupPath\Language\Frm_roomcode.ns; if it is
        ' absent the sub returns before anything is cleared, so combos, captions and messages keep
        ' their designer values.
        strFileLanguage = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        '---------------------------------------
        If Not File.Exists(strFileLanguage) Then
            Exit Sub
        End If
        '------------------------        
        ComboRoomstatus.Items.Clear()
        ' The three combos are cleared only once the file is known to exist, before any CMB line
        ' is handled.
        ComboBuildcode.Items.Clear()

        ComboFloorcode.Items.Clear()
        '----------------------
        Reader = File.OpenText(strFileLanguage)
        Try
            strLine = Reader.ReadLine()
            '---------------------------
            Do While Not strLine Is Nothing
                ' Each line is comma separated; the first field is a tag that picks the handler,
                ' e.g. "LAB,..." goes to ShowLangText, while "MSG,ADD,..." stores a message text
                ' in mAddMsg, so MSG lines need at least two fields.
                arrLangfield = Split(strLine, ",")
                strLab = Trim(arrLangfield(0))
                ' Tags match only after Trim and exact upper-case comparison; unknown tags are
                ' skipped without error.
                If strLab = "LAB" Or strLab = "BTN" Or strLab = "CHB" Or strLab = "TOT" Or strLab = "GRB" Or strLab = "TAB" Then
                    Call ShowLangText(Me, TabControl, ToolTip, arrLangfield)
                End If
                If strLab = "RBT" Then
                    Call ShowLangRadio(Me, TabControl, arrLangfield)
                End If
                If strLab = "CMB" Then
                    Call ShowLangCombo(Me, TabControl, arrLangfield)
                End If
                If strLab = "FRM" Then
                    Call ShowLangForm(Me, arrLangfield)
                End If
                If strLab = "TST" Or strLab = "TSP" Then
                    Call ShowLangToolStrip(Me, arrLangfield)
                End If
                If strLab = "MSG" Then
                    If arrLangfield(1) = "ADD" Then
                        mAddMsg = ShowLangMSG(arrLangfield(1), arrLangfield)
                    End If
                    If arrLangfield(1) = "EDT" Then
                        mEditMsg = ShowLangMSG(arrLangfield(1), arrLangfield)
                    End If
                    If arrLangfield(1) = "DEL" Then
                        mDeleteMsg = ShowLangMSG(arrLangfield(1), arrLangfield)
                    End If
                    If arrLangfield(1) = "WAN" Then
                        mWarningMsg = ShowLangMSG(arrLangfield(1), arrLangfield)
                    End If
                    If arrLangfield(1) = "DUP" Then
                        mDupMsg = ShowLangMSG(arrLangfield(1), arrLangfield)
                    End If
                    If arrLangfield(1) = "NFD" Then
                        mNotFoundMsg = ShowLangMSG(arrLangfield(1), arrLangfield)
                    End If
                    If arrLangfield(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(arrLangfield(1), arrLangfield)
                    End If
                End If
                strLine = Reader.ReadLine
                ' At end of file ReadLine gives Nothing and VB Trim turns that into an empty
                ' string, so the loop also ends there; it stops at the first blank line too, so
                ' entries after a blank line are never read.
                If Trim(strLine).Length = 0 Then
                    Exit Do
                End If
            Loop
            Reader.Close()
        Finally
            ' Finally releases the file even when one of the Show calls throws part way through.
            If Not Reader Is Nothing Then Reader.Dispose()
        End Try
    End Sub

#End Region

#Region "Check Permission"

    Private Sub CleckPermission()
        ' 0 selects OleDb, 1 SqlClient and 2 MySQL; any other value leaves myConn and myCmd as
        ' they were.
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
        '-------------------------
        Dim SqlStr As String = ""
        Dim fName As String = Me.Name
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            '*************************
            Dim pUser As String = If(myDatabasetype = 0, "?", "@Usercode")
            Dim pForm As String = If(myDatabasetype = 0, "?", "@Formname")
            SqlStr = "Select * From Permission Where Usercode=" & pUser & " "
            SqlStr = SqlStr & "And Formname=" & pForm
            '*************************************
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = SqlStr
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Usercode", myUserCode)
                .Parameters.AddWithValue("@Formname", fName)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching Permission row is used; HasRows is true when the query
            ' returned at least one row, and with no row no button is disabled.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Flags are upper-cased so "n" and "N" both deny; a DBNull column becomes an empty
                ' string, which is not "N", so that right stays enabled.
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                '-------------------------------------------------------
                If mCanadd = "N" And mCanedit = "N" Then
                    ToolStripSave.Enabled = False
                End If
                If mCandelete = "N" Then
                    ToolStripDel.Enabled = False
                End If
                If mCanprint = "N" Then
                    ToolStripPrint.Enabled = False
                End If
                If mCandesign = "N" Then
                    ToolStripDesign.Enabled = False
                End If
                If mCanopen = "N" Then
                    myConn.Close()
                End If
            End If
            myConn.Close()
        Catch ex As Exception
            ' Any connection or query failure shows the translated mErrorMsg followed by the
            ' exception text, then leaves the toolbar as it was.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
            Exit Sub
        End Try
    End Sub

#End Region


End Class
