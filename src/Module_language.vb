Imports System.IO
Imports System.Reflection
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository

''' <summary>
''' The language helpers of the shared module. Every screen keeps its texts in
''' Language\&lt;form name&gt;.ns beside the program, one comma-separated line per text:
'''   field 0 the group: FRM form title, LAB label, BTN button, CHB check box, GRB group box,
'''           TAB tab page, RBT radio button, TOT tool tip of a control, CMB one combo item,
'''           TST tool strip item text, TSP tool strip item tool tip, GRD grid column caption,
'''           GRDRPP one item of a grid's combo editor, MSG a message of the screen
'''   field 1 the control, column, editor or message key
'''   field 2 where it sits: the container's name (the tool strip's for TST/TSP), the column's
'''           FieldName for GRD, the item's position for CMB/GRDRPP
'''   fields 3, 4, 5 the TH, EN and OT texts; myLanguage chooses one.
''' A text cannot hold a comma or a line break (they would split it), so those are written as spaces.
''' </summary>
Partial Public Module myModule

#Region "Language file"
    ''' <summary>Writes the form's language file from its controls and the grid's columns, when it has none.</summary>
    Public Sub CreateLanguageFileWithGrid(ByVal mForm As Form, ByVal mTab As TabControl, ByVal mGrid As GridControl)
        CreateLanguageFile(mForm, mTab, mGrid)
    End Sub

    ''' <summary>Writes the form's language file from its controls, when it has none.</summary>
    Public Sub CreateLanguageFileNoGrid(ByVal mForm As Form, ByVal mTab As TabControl)
        CreateLanguageFile(mForm, mTab, Nothing)
    End Sub

    ''' <summary>
    ''' The current texts go into all three language columns, so every language shows them until
    ''' the EN and OT columns are edited (Frm_language). An existing file is left alone; a file
    ''' that cannot be written leaves the screen with its designer texts.
    ''' </summary>
    Private Sub CreateLanguageFile(ByVal mForm As Form, ByVal mTab As TabControl, ByVal mGrid As GridControl)
        Dim mFolder As String = Application.StartupPath & "\Language"
        Dim mFilename As String = mFolder & "\" & mForm.Name & ".ns"
        Try
            If File.Exists(mFilename) Then Exit Sub

            Dim mLines As New List(Of String)
            mLines.Add(LangLine("FRM", mForm.Name, mForm.Name, mForm.Text))
            AddControlLines(mForm, mLines)
            If mTab IsNot Nothing AndAlso Not mForm.Contains(mTab) Then AddControlLines(mTab, mLines)
            AddToolTipLines(mForm, mLines)
            If mGrid IsNot Nothing Then
                Dim mView As GridView = TryCast(mGrid.MainView, GridView)
                If mView IsNot Nothing Then
                    For Each mColumn As DevExpress.XtraGrid.Columns.GridColumn In mView.Columns
                        Dim mKey As String = If(String.IsNullOrEmpty(mColumn.Name), mColumn.FieldName, mColumn.Name)
                        If Not String.IsNullOrEmpty(mKey) Then mLines.Add(LangLine("GRD", mKey, mColumn.FieldName, mColumn.Caption))
                    Next
                End If
            End If
            AddRepositoryLines(mForm, mLines)

            Directory.CreateDirectory(mFolder)
            Using mWriter As StreamWriter = File.CreateText(mFilename)
                For Each mLine As String In mLines
                    mWriter.WriteLine(mLine)
                Next
            End Using
        Catch
        End Try
    End Sub

    Private Function LangLine(ByVal mGroup As String, ByVal mName As String, ByVal mWhere As String, ByVal mText As String) As String
        Dim mClean As String = LangClean(mText)
        Return mGroup & "," & LangClean(mName) & "," & LangClean(mWhere) & "," & mClean & "," & mClean & "," & mClean
    End Function

    Private Function LangClean(ByVal mText As String) As String
        If mText Is Nothing Then Return ""
        Return mText.Replace(vbCr, " ").Replace(vbLf, " ").Replace(",", " ")
    End Function

    ''' <summary>Lines of the controls inside mParent, in their order; the inside of the grid stand-ins is not walked.</summary>
    Private Sub AddControlLines(ByVal mParent As Control, ByVal mLines As List(Of String))
        For Each mControl As Control In mParent.Controls
            Dim mName As String = mControl.Name
            Dim mWhere As String = mParent.Name
            If Not String.IsNullOrEmpty(mName) Then
                If TypeOf mControl Is TabPage Then
                    mLines.Add(LangLine("TAB", mName, mWhere, mControl.Text))
                ElseIf TypeOf mControl Is GroupBox Then
                    mLines.Add(LangLine("GRB", mName, mWhere, mControl.Text))
                ElseIf TypeOf mControl Is RadioButton Then
                    mLines.Add(LangLine("RBT", mName, mWhere, mControl.Text))
                ElseIf TypeOf mControl Is CheckBox Then
                    mLines.Add(LangLine("CHB", mName, mWhere, mControl.Text))
                ElseIf TypeOf mControl Is Button Then
                    mLines.Add(LangLine("BTN", mName, mWhere, mControl.Text))
                ElseIf TypeOf mControl Is Label Then
                    mLines.Add(LangLine("LAB", mName, mWhere, mControl.Text))
                ElseIf TypeOf mControl Is ComboBox Then
                    Dim mCombo As ComboBox = CType(mControl, ComboBox)
                    If mCombo.DataSource Is Nothing Then
                        For i As Integer = 0 To mCombo.Items.Count - 1
                            mLines.Add(LangLine("CMB", mName, CStr(i), mCombo.GetItemText(mCombo.Items(i))))
                        Next
                    End If
                ElseIf TypeOf mControl Is ToolStrip Then
                    AddToolStripLines(mName, CType(mControl, ToolStrip).Items, mLines)
                End If
            End If
            Dim mSpace As String = mControl.GetType().Namespace
            If mSpace Is Nothing OrElse Not mSpace.StartsWith("DevExpress") Then AddControlLines(mControl, mLines)
        Next
    End Sub

    Private Sub AddToolStripLines(ByVal mStripName As String, ByVal mItems As ToolStripItemCollection, ByVal mLines As List(Of String))
        For Each mItem As ToolStripItem In mItems
            If TypeOf mItem Is ToolStripSeparator OrElse String.IsNullOrEmpty(mItem.Name) Then Continue For
            mLines.Add(LangLine("TST", mItem.Name, mStripName, mItem.Text))
            If Not String.IsNullOrEmpty(mItem.ToolTipText) Then mLines.Add(LangLine("TSP", mItem.Name, mStripName, mItem.ToolTipText))
            If TypeOf mItem Is ToolStripDropDownItem Then
                AddToolStripLines(mStripName, CType(mItem, ToolStripDropDownItem).DropDownItems, mLines)
            End If
        Next
    End Sub

    ''' <summary>TOT lines: the tips that the form's ToolTip components hold for its controls.</summary>
    Private Sub AddToolTipLines(ByVal mForm As Form, ByVal mLines As List(Of String))
        Dim mTips As New List(Of ToolTip)
        Dim mType As Type = mForm.GetType()
        Do While mType IsNot Nothing AndAlso mType IsNot GetType(Form)
            For Each mField As FieldInfo In mType.GetFields(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly)
                If GetType(ToolTip).IsAssignableFrom(mField.FieldType) Then
                    Dim mTip As ToolTip = TryCast(mField.GetValue(mForm), ToolTip)
                    If mTip IsNot Nothing AndAlso Not mTips.Contains(mTip) Then mTips.Add(mTip)
                End If
            Next
            mType = mType.BaseType
        Loop
        If mTips.Count = 0 Then Exit Sub
        For Each mControl As Control In AllControls(mForm)
            If String.IsNullOrEmpty(mControl.Name) Then Continue For
            For Each mTip As ToolTip In mTips
                Dim mText As String = mTip.GetToolTip(mControl)
                If Not String.IsNullOrEmpty(mText) Then
                    mLines.Add(LangLine("TOT", mControl.Name, If(mControl.Parent Is Nothing, "", mControl.Parent.Name), mText))
                    Exit For
                End If
            Next
        Next
    End Sub

    ''' <summary>GRDRPP lines: the items of the combo editors that the form's grids hold.</summary>
    Private Sub AddRepositoryLines(ByVal mForm As Form, ByVal mLines As List(Of String))
        For Each mControl As Control In AllControls(mForm)
            Dim mGrid As GridControl = TryCast(mControl, GridControl)
            If mGrid Is Nothing Then Continue For
            For Each mItem As RepositoryItem In mGrid.RepositoryItems
                Dim mCombo As RepositoryItemComboBox = TryCast(mItem, RepositoryItemComboBox)
                If mCombo Is Nothing OrElse String.IsNullOrEmpty(mCombo.Name) Then Continue For
                For i As Integer = 0 To mCombo.Items.Count - 1
                    mLines.Add(LangLine("GRDRPP", mCombo.Name, CStr(i), CStr(mCombo.Items(i))))
                Next
            Next
        Next
    End Sub

    Private Function AllControls(ByVal mParent As Control) As List(Of Control)
        Dim mList As New List(Of Control)
        For Each mControl As Control In mParent.Controls
            mList.Add(mControl)
            Dim mSpace As String = mControl.GetType().Namespace
            If mSpace Is Nothing OrElse Not mSpace.StartsWith("DevExpress") Then mList.AddRange(AllControls(mControl))
        Next
        Return mList
    End Function
#End Region

#Region "Show one line"
    ''' <summary>The text of the line in the column that myLanguage chooses (Nothing when the line has no such column).</summary>
    Private Function LangText(ByVal mArr() As String) As String
        Dim mIndex As Integer = LangIndex()
        If mIndex < 0 OrElse mArr Is Nothing OrElse mArr.Length <= mIndex Then Return Nothing
        Return Trim(mArr(mIndex))
    End Function

    Private Function LangIndex() As Integer
        If myLanguage = "TH" Then Return 3
        If myLanguage = "EN" Then Return 4
        If myLanguage = "OT" Then Return 5
        Return -1
    End Function

    Private Function LangName(ByVal mArr() As String) As String
        If mArr Is Nothing OrElse mArr.Length < 2 Then Return ""
        Return Trim(mArr(1))
    End Function

    ''' <summary>The named control of the form (a tab page of mTab included), or Nothing.</summary>
    Private Function LangControl(ByVal mForm As Form, ByVal mTab As TabControl, ByVal mName As String) As Control
        If String.IsNullOrEmpty(mName) Then Return Nothing
        If mTab IsNot Nothing AndAlso mTab.TabPages.ContainsKey(mName) Then Return mTab.TabPages(mName)
        Dim mFound() As Control = mForm.Controls.Find(mName, True)
        If mFound.Length > 0 Then Return mFound(0)
        Return Nothing
    End Function

    ''' <summary>LAB, BTN, CHB, GRB, TAB lines set the control's text; a TOT line sets its tool tip.</summary>
    Public Sub ShowLangText(ByVal mForm As Form, ByVal mTab As TabControl, ByVal mToolTip As ToolTip, ByVal mArr() As String)
        Dim mText As String = LangText(mArr)
        If mText Is Nothing Then Exit Sub
        Dim mControl As Control = LangControl(mForm, mTab, LangName(mArr))
        If mControl Is Nothing Then Exit Sub
        If Trim(mArr(0)) = "TOT" Then
            If mToolTip IsNot Nothing Then mToolTip.SetToolTip(mControl, mText)
        Else
            mControl.Text = mText
        End If
    End Sub

    ''' <summary>An RBT line sets the radio button's text.</summary>
    Public Sub ShowLangRadio(ByVal mForm As Form, ByVal mTab As TabControl, ByVal mArr() As String)
        Dim mText As String = LangText(mArr)
        If mText Is Nothing Then Exit Sub
        Dim mControl As Control = LangControl(mForm, mTab, LangName(mArr))
        If mControl IsNot Nothing Then mControl.Text = mText
    End Sub

    ''' <summary>A CMB line adds its text as the next item of the combo (the screens empty their combos first).</summary>
    Public Sub ShowLangCombo(ByVal mForm As Form, ByVal mTab As TabControl, ByVal mArr() As String)
        Dim mText As String = LangText(mArr)
        If mText Is Nothing Then Exit Sub
        Dim mCombo As ComboBox = TryCast(LangControl(mForm, mTab, LangName(mArr)), ComboBox)
        If mCombo IsNot Nothing Then mCombo.Items.Add(mText)
    End Sub

    ''' <summary>A FRM line of this form sets its title.</summary>
    Public Sub ShowLangForm(ByVal mForm As Form, ByVal mArr() As String)
        Dim mText As String = LangText(mArr)
        If mText Is Nothing Then Exit Sub
        If String.Equals(LangName(mArr), mForm.Name, StringComparison.OrdinalIgnoreCase) Then mForm.Text = mText
    End Sub

    ''' <summary>A TST line sets a tool strip item's text, a TSP line its tool tip.</summary>
    Public Sub ShowLangToolStrip(ByVal mForm As Form, ByVal mArr() As String)
        Dim mText As String = LangText(mArr)
        Dim mName As String = LangName(mArr)
        If mText Is Nothing OrElse mName.Length = 0 Then Exit Sub
        For Each mControl As Control In AllControls(mForm)
            Dim mStrip As ToolStrip = TryCast(mControl, ToolStrip)
            If mStrip Is Nothing Then Continue For
            Dim mFound() As ToolStripItem = mStrip.Items.Find(mName, True)
            If mFound.Length = 0 Then Continue For
            If Trim(mArr(0)) = "TSP" Then
                mFound(0).ToolTipText = mText
            Else
                mFound(0).Text = mText
            End If
            Exit Sub
        Next
    End Sub

    ''' <summary>A GRD line sets the caption of the view's column of that name (or FieldName).</summary>
    Public Sub ShowLangGrid(ByVal mForm As Form, ByVal mView As GridView, ByVal mArr() As String)
        Dim mText As String = LangText(mArr)
        Dim mName As String = LangName(mArr)
        If mText Is Nothing OrElse mView Is Nothing OrElse mName.Length = 0 Then Exit Sub
        For Each mColumn As DevExpress.XtraGrid.Columns.GridColumn In mView.Columns
            If String.Equals(mColumn.Name, mName, StringComparison.OrdinalIgnoreCase) Then
                mColumn.Caption = mText
                Exit Sub
            End If
        Next
        For Each mColumn As DevExpress.XtraGrid.Columns.GridColumn In mView.Columns
            If String.Equals(mColumn.FieldName, mName, StringComparison.OrdinalIgnoreCase) Then
                mColumn.Caption = mText
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>A GRDRPP line of this combo editor adds its text as the editor's next item.</summary>
    Public Sub ShowLangRpComboEdit(ByVal mForm As Form, ByVal mCombo As RepositoryItemComboBox, ByVal mArr() As String)
        Dim mText As String = LangText(mArr)
        If mText Is Nothing OrElse mCombo Is Nothing Then Exit Sub
        If String.Equals(LangName(mArr), mCombo.Name, StringComparison.OrdinalIgnoreCase) Then mCombo.Items.Add(mText)
    End Sub

    ''' <summary>
    ''' The message of a MSG line in the language's column (the TH column when that one is
    ''' missing). Only leading spaces are cut: messages may end with a space before appended text.
    ''' </summary>
    Public Function ShowLangMSG(ByVal mKey As String, ByVal mArr() As String) As String
        Dim mIndex As Integer = LangIndex()
        If mArr Is Nothing Then Return ""
        If mIndex < 0 OrElse mArr.Length <= mIndex Then mIndex = 3
        If mArr.Length <= mIndex Then Return ""
        Return mArr(mIndex).TrimStart()
    End Function
#End Region

#Region "Main window"
    Private mShownLanguage As String = Nothing

    ''' <summary>
    ''' Frm_main's timer calls this every tick: after myLanguage has changed (Frm_setlanguage), the
    ''' main window shows the new language once, through its own SetLanguage (report path, flag,
    ''' Language\Frm_main.ns).
    ''' </summary>
    Public Sub ShowLang()
        If mShownLanguage Is Nothing Then
            mShownLanguage = myLanguage
            Exit Sub
        End If
        If mShownLanguage = myLanguage Then Exit Sub
        mShownLanguage = myLanguage
        Try
            Dim mMain As Form = Application.OpenForms("Frm_main")
            If mMain Is Nothing Then Exit Sub
            Dim mMethod As MethodInfo = mMain.GetType().GetMethod("SetLanguage", BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
            If mMethod IsNot Nothing Then mMethod.Invoke(mMain, Nothing)
        Catch
        End Try
    End Sub
#End Region

End Module
