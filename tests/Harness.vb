Imports System.IO
Imports System.Reflection
Imports MySql.Data.MySqlClient

''' <summary>
''' The tests' shared helpers: the program started as its user starts it (Frm_main, its settings
''' files and TimerLogin_Tick's connection), logged in behind the licence check by setting the state
''' that Frm_login sets after a correct login, the database made anew from the shipped schema,
''' message boxes answered, and buttons and menu items pressed.
''' </summary>
Public Module Harness
    Public Main As Frm_main
    ''' <summary>The texts of the message boxes answered since the last Start.</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>The button that the next message boxes get: "Yes", "No" or "OK".</summary>
    Public Reply As String = "Yes"
    Private WithEvents mAnswerer As Timer
    Private mLoginOpen As Boolean

    ''' <summary>
    ''' The program as a logged-in user sees it, on an empty database (the schema's first rows
    ''' only), with no screen open. Call first in every test.
    ''' </summary>
    Public Sub Start()
        If mAnswerer Is Nothing Then
            mAnswerer = New Timer With {.Interval = 30}
            mAnswerer.Start()
        End If
        If Main Is Nothing OrElse Main.IsDisposed Then
            PointDatabaseOption()
            Main = New Frm_main
            Main.Show()
            Main.TimerLogin.Enabled = False
            mLoginOpen = True
            CallPrivate(Main, "TimerLogin_Tick", Main, EventArgs.Empty)
            mLoginOpen = False
        End If
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            If f IsNot Main Then f.Close()
        Next
        myUserCode = "001"
        myUserName = "Admin"
        Reply = "Yes"
        Messages.Clear()
        ' Forms that were closed and never disposed are finalized here, not on the finalizer
        ' thread while a test lays out a screen (Mono's Windows Forms is not safe for that).
        GC.Collect()
        GC.WaitForPendingFinalizers()
        ResetDatabase()
    End Sub

    ''' <summary>TORRIRIO_DB, where set, names the database in DatabaseOption.txt beside the program.</summary>
    Private Sub PointDatabaseOption()
        Dim mName As String = Environment.GetEnvironmentVariable("TORRIRIO_DB")
        If String.IsNullOrEmpty(mName) Then Exit Sub
        Dim mFile As String = Path.Combine(Application.StartupPath, "DatabaseOption.txt")
        Dim mLines() As String = File.ReadAllLines(mFile)
        mLines(3) = mName
        File.WriteAllLines(mFile, mLines)
    End Sub

    ''' <summary>Drops every table and view and loads src/TorriRio.sql (copied beside the program).</summary>
    Public Sub ResetDatabase()
        Using mConn As New MySqlConnection(myStrConn)
            mConn.Open()
            Dim mDrop As New List(Of String)
            Using mCmd As New MySqlCommand("Select Table_name, Table_type From information_schema.Tables Where Table_schema = Database() Order By Table_type Desc", mConn)
                Using mReader = mCmd.ExecuteReader()
                    While mReader.Read()
                        mDrop.Add(If(CStr(mReader(1)) = "VIEW", "Drop View `", "Drop Table `") & CStr(mReader(0)) & "`")
                    End While
                End Using
            End Using
            For Each mSql As String In mDrop
                Using mCmd As New MySqlCommand(mSql, mConn)
                    mCmd.ExecuteNonQuery()
                End Using
            Next
            Dim mScript As New MySqlScript(mConn, File.ReadAllText(Path.Combine(Application.StartupPath, "TorriRio.sql")))
            mScript.Execute()
        End Using
    End Sub

    ''' <summary>Runs SQL on the program's database; parameters are given as name, value pairs.</summary>
    Public Function Query(ByVal mSql As String, ParamArray mArgs() As Object) As DataTable
        Dim mTable As New DataTable
        Using mConn As New MySqlConnection(myStrConn)
            mConn.Open()
            Using mCmd As New MySqlCommand(mSql, mConn)
                For i As Integer = 0 To mArgs.Length - 2 Step 2
                    mCmd.Parameters.AddWithValue(CStr(mArgs(i)), mArgs(i + 1))
                Next
                Using mAdapter As New MySqlDataAdapter(mCmd)
                    mAdapter.Fill(mTable)
                End Using
            End Using
        End Using
        Return mTable
    End Function

    ''' <summary>The first value of the first row, or Nothing.</summary>
    Public Function Scalar(ByVal mSql As String, ParamArray mArgs() As Object) As Object
        Dim mTable As DataTable = Query(mSql, mArgs)
        If mTable.Rows.Count = 0 Then Return Nothing
        Return mTable.Rows(0)(0)
    End Function

    ''' <summary>Presses a menu item or button of Frm_main and returns the screen that it opened.</summary>
    Public Function Open(Of T As Form)(ByVal mItemName As String) As T
        Press(Main, mItemName)
        Return Screen(Of T)()
    End Function

    ''' <summary>The open form of that type, or Nothing.</summary>
    Public Function Screen(Of T As Form)() As T
        Pump()
        Return Application.OpenForms.OfType(Of T)().LastOrDefault()
    End Function

    ''' <summary>Presses the named button, tool strip item or DotNetBar item of a form, as a click does.</summary>
    Public Sub Press(ByVal mForm As Object, ByVal mName As String)
        Dim mItem As Object = Member(mForm, mName)
        If TypeOf mItem Is ToolStripItem Then
            CType(mItem, ToolStripItem).PerformClick()
        ElseIf TypeOf mItem Is Control Then
            ' OnClick, as a click does, also for a button on a ribbon panel that is not showing.
            CallPrivate(mItem, "OnClick", EventArgs.Empty)
        Else
            mItem.RaiseClick()
        End If
        Pump()
    End Sub

    ''' <summary>
    ''' Runs mOpen, which may show a modal T (a ShowDialog that the program makes), acts on that
    ''' dialog once it is up and closes it if mAct left it open; False when no T was shown.
    ''' </summary>
    Public Function WithDialog(Of T As Form)(ByVal mOpen As Action, ByVal mAct As Action(Of T), Optional ByVal mTypeName As String = Nothing) As Boolean
        Dim mDone As Boolean = False
        Dim mDialog As T = Nothing
        Dim mQuiet As Integer = 0
        Dim mFailure As Runtime.ExceptionServices.ExceptionDispatchInfo = Nothing
        Dim mTimer As New Timer With {.Interval = 50}
        AddHandler mTimer.Tick,
            Sub()
                Dim mForm As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible AndAlso (mTypeName Is Nothing OrElse f.GetType().Name = mTypeName))
                ' A message box that the dialog shows while it loads is answered first, and the
                ' load goes on after it: the dialog is taken at the second quiet tick.
                If mForm Is Nothing OrElse Application.OpenForms.Cast(Of Form)().Any(Function(b) b.GetType().Name = "MessageBoxForm") Then
                    mQuiet = 0
                    Exit Sub
                End If
                mQuiet += 1
                If mDone OrElse mQuiet < 2 Then Exit Sub
                mDone = True
                mDialog = mForm
                Try
                    mAct(mForm)
                Catch ex As Exception
                    mFailure = Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex)
                Finally
                    If mForm.Visible Then mForm.Close()
                End Try
            End Sub
        mTimer.Start()
        Try
            mOpen()
        Finally
            mTimer.Dispose()
            ' A closed dialog is hidden, not disposed: dispose it while its owner lives.
            If mDialog IsNot Nothing Then mDialog.Dispose()
        End Try
        ' A failure inside the dialog is reported here, outside the dialog's message loop.
        If mFailure IsNot Nothing Then mFailure.Throw()
        Return mDone
    End Function

    ''' <summary>A message text of the screen (its mWarningMsg... field).</summary>
    Public Function Msg(ByVal mForm As Form, ByVal mField As String) As String
        Return CStr(Member(mForm, mField))
    End Function

    ''' <summary>A field of the form (a control or component) by name, whatever its access.</summary>
    Public Function Member(ByVal mObject As Object, ByVal mName As String) As Object
        Dim mType As Type = mObject.GetType()
        While mType IsNot Nothing
            Dim mField As FieldInfo = mType.GetField("_" & mName, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.DeclaredOnly)
            If mField Is Nothing Then mField = mType.GetField(mName, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.DeclaredOnly)
            If mField IsNot Nothing Then Return mField.GetValue(mObject)
            mType = mType.BaseType
        End While
        Throw New MissingMemberException(mObject.GetType().Name, mName)
    End Function

    ''' <summary>Calls a method of the program whatever its access (a handler the form's own button raises).</summary>
    Public Function CallPrivate(ByVal mObject As Object, ByVal mName As String, ParamArray mArgs() As Object) As Object
        Dim mMethod As MethodInfo = mObject.GetType().GetMethods(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).First(Function(m) m.Name = mName AndAlso m.GetParameters().Length = mArgs.Length)
        Try
            Return mMethod.Invoke(mObject, mArgs)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    ''' <summary>Lets the message loop run, so that shown forms load and timers tick.</summary>
    Public Sub Pump()
        For i As Integer = 1 To 5
            Application.DoEvents()
        Next
    End Sub

    ''' <summary>The message that a message box answered last showed, or "".</summary>
    Public Function LastMessage() As String
        Return If(Messages.Count = 0, "", Messages(Messages.Count - 1))
    End Function

    ''' <summary>
    ''' Answers every message box with Reply, and the login dialog behind the licence check with
    ''' the state that Frm_login leaves after a correct login of user 001 (its SetCompany included).
    ''' </summary>
    Private Sub mAnswerer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles mAnswerer.Tick
        Dim mForms() As Form = Application.OpenForms.Cast(Of Form)().ToArray()
        Dim mBoxOpen As Boolean = mForms.Any(Function(f) f.GetType().Name = "MessageBoxForm")
        For Each mForm As Form In mForms
            If mForm.GetType().Name = "MessageBoxForm" AndAlso mForm.Visible Then
                Dim mType As Type = mForm.GetType()
                Messages.Add(CStr(mType.GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(mForm)))
                Dim mButtons As MessageBoxButtons = CType(mType.GetField("msgbox_buttons", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(mForm), MessageBoxButtons)
                Select Case mButtons
                    Case MessageBoxButtons.OK
                        mForm.DialogResult = DialogResult.OK
                    Case MessageBoxButtons.OKCancel
                        mForm.DialogResult = If(Reply = "No", DialogResult.Cancel, DialogResult.OK)
                    Case Else
                        mForm.DialogResult = If(Reply = "No", DialogResult.No, DialogResult.Yes)
                End Select
            ElseIf mLoginOpen AndAlso Not mBoxOpen AndAlso TypeOf mForm Is Frm_login AndAlso mForm.Visible Then
                mLoginOpen = False
                myUserCode = "001"
                myUserName = "Admin"
                CallPrivate(mForm, "SetCompany")
                myFormParameterStrA = myUserCode & " - " & myUserName
                mForm.Close()
            End If
        Next
    End Sub
End Module
