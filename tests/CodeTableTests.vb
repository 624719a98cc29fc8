Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Imports DevExpress.XtraGrid.Views.Grid

''' <summary>
''' Jobs 13-26: the code tables of the Basic-data menus, the screens that list their codes, and the
''' seek dialogs that those screens open (each hands back the code of the row that was chosen).
''' </summary>
Public Class CodeTableTests
    ''' <summary>
    ''' Each code-table test expects this message from LastMessage after the second Save in
    ''' SaveCodeTwice, or after a Save that repeats a stored code. The query that follows must still
    ''' find one row, so the refused Save stored nothing.
    ''' </summary>
    Private Const DupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"
    ''' <summary>
    ''' This is the message expected when Save finds nothing typed. The Roomtypecode test gets it
    ''' right after a delete, and the Nationcode test gets it after the whole list was deleted.
    ''' </summary>
    Private Const WarningMsg As String = "ไม่มีการป้อนข้อมูลโปรดตรวจสอบ !"

#Region "Helpers"
    ''' <summary>
    ''' Opens a code-table screen from its menu, types a code and a description into its two boxes
    ''' and presses Save twice. Returns the screen.
    ''' </summary>
    Private Function SaveCodeTwice(Of T As Form)(ByVal mMenu As String, ByVal mCode As String, ByVal mDes As String) As T
        ' The screen stays open and is returned, so callers can keep working on the same form
        ' after the two saves.
        Dim mScreen As T = Open(Of T)(mMenu)
        ' The boxes are found by TabIndex order inside TabPage1, not by name, so one helper serves
        ' every code-table screen. The first two boxes in tab order are taken as the code and the
        ' description. With fewer than two boxes there, the index below throws.
        Dim mBoxes() As TextBox = CType(Member(mScreen, "TabPage1"), TabPage).Controls.OfType(Of TextBox)().OrderBy(Function(b) b.TabIndex).ToArray()
        ' The same values are typed on each pass, so the second Save sees code and description
        ' again whatever the first Save left in the boxes. The first pass stores the row and the
        ' second meets the stored code.
        For i As Integer = 1 To 2
            mBoxes(0).Text = mCode
            mBoxes(1).Text = mDes
            Press(mScreen, "ToolStripSave")
        Next
        Return mScreen
    End Function

    ''' <summary>Fails when a screen showed its error message (a database or code fault) since Start.</summary>
    Private Sub NoErrorShown()
        ' Every message collected since Start is checked, not only the last one. A fault shown
        ' midway through a test fails it even if later steps succeed. The match is on the leading
        ' text of the screens' error message.
        Assert.Empty(Messages.Where(Function(m) m.StartsWith("ไม่สามารถจัดการข้อมูล")))
    End Sub

    ''' <summary>The items of a combo box of a screen, as text.</summary>
    Private Function Items(ByVal mScreen As Form, ByVal mCombo As String) As String()
        ' CStr turns each item into the text that Assert.Contains compares. For a room type saved
        ' as RT1 with description Standard, the callers expect the item "RT1 = Standard".
        Return CType(Member(mScreen, mCombo), ComboBox).Items.Cast(Of Object)().Select(Function(i) CStr(i)).ToArray()
    End Function

    ''' <summary>Selects the combo item that starts with mStart.</summary>
    Private Sub Pick(ByVal mScreen As Form, ByVal mCombo As String, ByVal mStart As String)
        ' Member's result is assigned to a ComboBox with no cast, so this relies on the project's
        ' implicit conversions.
        Dim mBox As ComboBox = Member(mScreen, mCombo)
        ' FindString returns the first item that starts with mStart, ignoring case, so "2" selects
        ' the first item beginning with 2. When nothing matches it returns -1, and setting
        ' SelectedIndex to -1 clears the selection without an error. A wrong prefix therefore
        ' shows up only in later asserts.
        mBox.SelectedIndex = mBox.FindString(mStart)
    End Sub

    ''' <summary>Types a value into a cell of a grid row.</summary>
    Private Sub SetCell(ByVal mView As GridView, ByVal mRow As Integer, ByVal mField As String, ByVal mValue As Object)
        ' The row is focused before its value is set, the way a user's typing would reach it.
        mView.FocusedRowHandle = mRow
        mView.SetRowCellValue(mRow, mField, mValue)
    End Sub

    ''' <summary>The picture file that PickPicture makes and picks.</summary>
    Private ReadOnly mPicture As String = Path.Combine(Path.GetTempPath(), "torririo_codetable_pic.png")

    ''' <summary>
    ''' Presses the screen's BtnOpenFile and answers its file dialog with a small picture file, as
    ''' the user picks one. Returns the bytes of that file.
    ''' </summary>
    Private Function PickPicture(ByVal mScreen As Form) As Byte()
        ' Each call writes a 3×2 PNG with one red pixel to the same temp path, overwriting the
        ' file from the last call.
        Using mBitmap As New Bitmap(3, 2)
            mBitmap.SetPixel(1, 1, Color.Red)
            mBitmap.Save(mPicture, ImageFormat.Png)
        End Using
        ' The screen's own dialog object is fetched so its FileName can be set before the modal
        ' box closes. The tests then find these exact bytes stored, which shows the screen read
        ' the file named there.
        Dim mDialog As OpenFileDialog = Member(mScreen, "OpenFileDialog")
        ' Press does not return while the file dialog is modal. A WinForms timer ticks on the UI
        ' thread's message loop during that wait, so it can answer the dialog. Every 50 ms it
        ' looks for an open modal form whose type is named DialogForm, and does nothing until one
        ' appears.
        Dim mTimer As New Timer With {.Interval = 50}
        AddHandler mTimer.Tick,
            Sub()
                Dim mBox As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal AndAlso f.GetType().Name = "DialogForm")
                If mBox Is Nothing Then Exit Sub
                ' The timer is disposed before answering so no later Tick acts again. The second
                ' Dispose after Press covers the case where no dialog ever appeared.
                mTimer.Dispose()
                mDialog.FileName = mPicture
                ' Setting DialogResult on a modal form closes it and makes its ShowDialog return
                ' OK.
                mBox.DialogResult = DialogResult.OK
            End Sub
        mTimer.Start()
        Press(mScreen, "BtnOpenFile")
        mTimer.Dispose()
        ' The callers compare these bytes with the stored picture column, so the screen must store
        ' the file's content unchanged.
        Return File.ReadAllBytes(mPicture)
    End Function

    ''' <summary>
    ''' Presses the caller's button that opens the seek dialog T and answers the dialog as its user
    ''' does: its Seek button, the row whose mField is mCode focused, the grid double-clicked.
    ''' </summary>
    Private Sub ChooseInSeek(Of T As Form)(ByVal mCaller As Form, ByVal mButton As String, ByVal mField As String, ByVal mCode As String)
        ' The first lambda opens T through the caller's button. The second gets the open seek form
        ' as mSeek.
        WithDialog(Of T)(Sub() Press(mCaller, mButton),
            Sub(mSeek)
                ' Seek is pressed first so the grid holds rows to search.
                Press(mSeek, "BtnSeek")
                Dim mView As GridView = Member(mSeek, "GridView")
                ' Every row is checked and the last match wins. If no row matches, the focus is
                ' left unchanged and the double-click acts on whichever row is already focused.
                For i As Integer = 0 To mView.RowCount - 1
                    If CStr(mView.GetRowCellValue(i, mField)) = mCode Then mView.FocusedRowHandle = i
                Next
                ' The grid's private handler is called directly instead of simulating mouse input.
                ' The tests then read the chosen code from myFormParameterStrA and from the
                ' caller's boxes.
                CallPrivate(mView, "Grid_DoubleClick", mView, EventArgs.Empty)
            End Sub)
    End Sub

    ''' <summary>The rows of a query, each as its values joined by "|".</summary>
    Private Function Rows(ByVal mSql As String) As String()
        ' String.Join prints each value with its own ToString, so a DBNull comes out as an empty
        ' field. Decimals keep their stored scale: a price set to 3500 is asserted as "3500.00"
        ' and 12.5 as "12.50".
        Return Query(mSql).Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r.ItemArray)).ToArray()
    End Function
#End Region

#Region "Jobs 13-15, 18, 21, 25: code tables that other screens list"
    <Fact>
    Public Sub Roomtypecode_SavedCodeListedInRoomcode_DuplicateRefused()
        Start()
        SaveCodeTwice(Of Frm_roomtypecode)("mnuRoomtypecode", "RT1", "Standard")
        ' This passes only if the second Save's message was the duplicate one, not a later or
        ' earlier one.
        Assert.Equal(DupMsg, LastMessage())
        Assert.Equal({"RT1|Standard"}, Rows("Select * From Roomtypecode"))
        ' The room screen is opened only after the save, and its combo must list the new code
        ' joined to its description by " = ".
        Assert.Contains("RT1 = Standard", Items(Open(Of Frm_roomcode)("mnuRoomcode"), "ComboRoomtypecode"))
        NoErrorShown()
    End Sub

    <Fact>
    Public Sub Floorcode_SavedCodeListedInRoomcode_DuplicateRefused()
        Start()
        SaveCodeTwice(Of Frm_floorcode)("mnuFloorcode", "F1", "First floor")
        Assert.Equal(DupMsg, LastMessage())
        Assert.Equal({"F1|First floor"}, Rows("Select * From Floorcode"))
        Assert.Contains("F1 = First floor", Items(Open(Of Frm_roomcode)("mnuRoomcode"), "ComboFloorcode"))
        NoErrorShown()
    End Sub

    <Fact>
    Public Sub Buildcode_SavedCodeListedInRoomcode_DuplicateRefused()
        Start()
        SaveCodeTwice(Of Frm_buildcode)("mnuBuildcode", "B1", "Building A")
        Assert.Equal(DupMsg, LastMessage())
        Assert.Equal({"B1|Building A"}, Rows("Select * From Buildcode"))
        Assert.Contains("B1 = Building A", Items(Open(Of Frm_roomcode)("mnuRoomcode"), "ComboBuildcode"))
        NoErrorShown()
    End Sub

    <Fact>
    Public Sub Groupdoc_SavedCodeListedInArcardAndSeekgroupdoc_DuplicateRefused()
        Start()
        SaveCodeTwice(Of Frm_groupdoc)("mnuGroupdoc", "G1", "Monthly")
        Assert.Equal(DupMsg, LastMessage())
        Assert.Equal({"G1|Monthly"}, Rows("Select * From Groupdoc"))
        ' The tenant screen is opened through a tools button name instead of a menu name, and Open
        ' takes either.
        Assert.Contains("G1 = Monthly", Items(Open(Of Frm_arcard)("ToolsBtnArcard"), "ComboGroupdoc"))
        ' The receipt report's document-group filter takes it from Frm_seekgroupdoc.
        Dim mReport As Frm_repbilling = Open(Of Frm_repbilling)("mnuRepbilling")
        ' RadioButton9 is checked before the seek button is pressed. The code chosen in the seek
        ' dialog is then expected in TxtBegin.
        mReport.RadioButton9.Checked = True
        ChooseInSeek(Of Frm_seekgroupdoc)(mReport, "BtnSeekbegin", "Groupdoc", "G1")
        Assert.Equal("G1", mReport.TxtBegin.Text)
        NoErrorShown()
    End Sub

    <Fact>
    Public Sub Argroupcode_SavedCodeListedInArcode_DuplicateRefused()
        Start()
        SaveCodeTwice(Of Frm_argroupcode)("mnuArgroupcode", "AG1", "Students")
        Assert.Equal(DupMsg, LastMessage())
        Assert.Equal({"AG1|Students"}, Rows("Select * From Argroupcode"))
        Assert.Contains("AG1 = Students", Items(Open(Of Frm_arcode)("ToolsBtnArcode"), "ComboArgroupcode"))
        NoErrorShown()
    End Sub

    <Fact>
    Public Sub Apgroupcode_SavedCodeListedInApcode_DuplicateRefused()
        Start()
        SaveCodeTwice(Of Frm_apgroupcode)("mnuApgroupcode", "PG1", "Repairs")
        Assert.Equal(DupMsg, LastMessage())
        Assert.Equal({"PG1|Repairs"}, Rows("Select * From Apgroupcode"))
        Assert.Contains("PG1 = Repairs", Items(Open(Of Frm_apcode)("mnuApcode"), "ComboApgroupcode"))
        NoErrorShown()
    End Sub

    ''' <summary>The code-table screens' edit (a double-clicked row), delete, empty-code and permission paths.</summary>
    <Fact>
    Public Sub Roomtypecode_RowEditedAndDeleted_EmptyCodeRefused_PermissionObeyed()
        Start()
        ' SaveCodeTwice leaves RT1 stored and the screen open. RT2 is then added as a second row,
        ' so row handle 1 is expected to be RT2, as the assert after the double-click confirms.
        Dim mTypes As Frm_roomtypecode = SaveCodeTwice(Of Frm_roomtypecode)("mnuRoomtypecode", "RT1", "Standard")
        mTypes.TxtCode.Text = "RT2"
        mTypes.TxtDes.Text = "Deluxe"
        Press(mTypes, "ToolStripSave")
        mTypes.GridView.FocusedRowHandle = 1
        ' The double-click loads the focused row into the boxes. The next Save then updates RT2
        ' instead of adding a row, and the ordered query finds still two rows, with RT2 now Suite.
        CallPrivate(mTypes.GridView, "Grid_DoubleClick", mTypes.GridView, EventArgs.Empty)
        Assert.Equal("RT2", mTypes.TxtCode.Text)
        mTypes.TxtDes.Text = "Suite"
        Press(mTypes, "ToolStripSave")
        Assert.Equal({"RT1|Standard", "RT2|Suite"}, Rows("Select * From Roomtypecode Order By Roomtypecode"))
        ' Delete acts on the code typed in TxtCode, here RT1, not on the focused grid row.
        mTypes.TxtCode.Text = "RT1"
        Press(mTypes, "ToolStripDel")
        Assert.Equal({"RT2|Suite"}, Rows("Select * From Roomtypecode"))
        ' The grid drops to one row at once, without reopening the screen.
        Assert.Equal(1, mTypes.GridView.RowCount)
        ' A Save straight after the delete gets WarningMsg, so the delete left nothing to save in
        ' the boxes.
        Press(mTypes, "ToolStripSave")
        Assert.Equal(WarningMsg, LastMessage())
        ' A Permission row without add and edit rights disables saving.
        mTypes.Close()
        ' This row grants open, print and design but refuses add, edit and delete for user '001'.
        ' That is the Usercode the tenant and supplier tests find stored on saved rows.
        Query("Insert Into Permission (Usercode, Formname, Canopen, Canadd, Canedit, Candelete, Canprint, Candesign) Values ('001', 'Frm_roomtypecode', 'Y', 'N', 'N', 'N', 'Y', 'Y')")
        mTypes = Open(Of Frm_roomtypecode)("mnuRoomtypecode")
        Assert.False(mTypes.ToolStripSave.Enabled)
        Assert.False(mTypes.ToolStripDel.Enabled)
        NoErrorShown()
    End Sub
#End Region

#Region "Job 16: rooms"
    <Fact>
    Public Sub Roomcode_SavedWithItsCodesAndPicture_DuplicateRefused_SeekLoadsIt_EditAndDelete()
        Start()
        ' A room type and a floor are saved first so the room's combos have items to pick.
        SaveCodeTwice(Of Frm_roomtypecode)("mnuRoomtypecode", "RT2", "Deluxe")
        SaveCodeTwice(Of Frm_floorcode)("mnuFloorcode", "F2", "Second")
        Dim mRoom As Frm_roomcode = Open(Of Frm_roomcode)("mnuRoomcode")
        mRoom.TxtRoomcode.Text = "101"
        mRoom.TxtRoomname.Text = "Room 101"
        Pick(mRoom, "ComboRoomtypecode", "RT2")
        Pick(mRoom, "ComboFloorcode", "F2")
        mRoom.TxtPrice.Value = 3500
        ' Pick matches by prefix, and the stored Roomstatus is just "VAC", as the query below
        ' expects.
        Pick(mRoom, "ComboRoomstatus", "VAC")
        Dim mBytes() As Byte = PickPicture(mRoom)
        Press(mRoom, "ToolStripSave")
        Assert.Equal({"Room 101|RT2|F2|3500.00|VAC"}, Rows("Select Roomname, Roomtypecode, Floorcode, Price, Roomstatus From Roomcode Where Roomcode='101'"))
        ' The stored picture must equal the file's bytes exactly, not merely be some image.
        Assert.Equal(mBytes, CType(Scalar("Select Roompicture From Roomcode"), Byte()))
        ' The code is typed again so the second Save uses 101 whatever the first Save left in the
        ' box.
        mRoom.TxtRoomcode.Text = "101"
        Press(mRoom, "ToolStripSave")
        Assert.Equal(DupMsg, LastMessage())
        ' Frm_seekroomcode hands the chosen room back; the screen loads it, picture too, in Edit mode.
        Press(mRoom, "ToolStripClear")
        ChooseInSeek(Of Frm_seekroomcode)(mRoom, "BtnSeek", "Roomcode", "101")
        ' myFormParameterStrA holds the code that the seek dialog handed back.
        Assert.Equal("101", myFormParameterStrA)
        Assert.Equal("Room 101", mRoom.TxtRoomname.Text)
        Assert.Equal("F2 = Second", mRoom.ComboFloorcode.Text)
        Assert.NotNull(mRoom.Picture.Image)
        mRoom.TxtRoomname.Text = "Corner room"
        ' Saving the loaded room with a new name updates it in place, and no new file is picked.
        ' The two asserts after it check the name changed and the picture bytes stayed the same.
        Press(mRoom, "ToolStripSave")
        Assert.Equal("Corner room", Scalar("Select Roomname From Roomcode Where Roomcode='101'"))
        Assert.Equal(mBytes, CType(Scalar("Select Roompicture From Roomcode"), Byte()))
        mRoom.TxtRoomcode.Text = "101"
        Press(mRoom, "ToolStripDel")
        ' Count(*) is compared with a Long, 0L, because an Integer 0 would not be equal to it in
        ' Assert.Equal.
        Assert.Equal(0L, Scalar("Select Count(*) From Roomcode"))
        NoErrorShown()
    End Sub
#End Region

#Region "Job 17: water/electric tariff conditions"
    <Fact>
    Public Sub Condition_SavesItsRateSteps_DuplicateRefused_SeekLoadsThem_EditAndDelete()
        Start()
        Dim mCond As Frm_condition = Open(Of Frm_condition)("mnuCondition")
        mCond.TxtConditioncode.Text = "E1"
        mCond.TxtConditiondes.Text = "Electric steps"
        ' Picking the item that starts with "2" stores Conditiontype 2. Conditionpaytype is stored
        ' as 1 though the test never sets it.
        Pick(mCond, "ComboConditiontype", "2")
        ' Row 0 gets no Beginquan and is stored as 0.00. The two rows become steps 0–10 at 15 and
        ' 11–99 at 20, numbered 1 and 2 in Items by grid order.
        SetCell(mCond.GridView, 0, "Endquan", 10)
        SetCell(mCond.GridView, 0, "Paymoney", 15)
        SetCell(mCond.GridView, 1, "Beginquan", 11)
        SetCell(mCond.GridView, 1, "Endquan", 99)
        SetCell(mCond.GridView, 1, "Paymoney", 20)
        Press(mCond, "ToolStripSave")
        Assert.Equal({"Electric steps|2|1"}, Rows("Select Conditiondes, Conditiontype, Conditionpaytype From Conditionhead Where Conditioncode='E1'"))
        Assert.Equal({"1|0.00|10.00|15.00", "2|11.00|99.00|20.00"}, Rows("Select Items, Beginquan, Endquan, Paymoney From Conditiondetail Where Conditioncode='E1' Order By Items"))
        mCond.TxtConditioncode.Text = "E1"
        Press(mCond, "ToolStripSave")
        Assert.Equal(DupMsg, LastMessage())
        Press(mCond, "ToolStripClear")
        ' The seek reloads the head fields and both detail rows, which the three asserts after it
        ' check.
        ChooseInSeek(Of Frm_seekcondition)(mCond, "BtnSeek", "Conditioncode", "E1")
        Assert.Equal("Electric steps", mCond.TxtConditiondes.Text)
        Assert.StartsWith("2", mCond.ComboConditiontype.Text)
        Assert.Equal(2, mCond.GridView.RowCount)
        ' An edit replaces the steps with the grid's rows.
        SetCell(mCond.GridView, 1, "Paymoney", 25)
        Press(mCond, "ToolStripSave")
        ' This query reads every detail row, not only E1's. Finding exactly 15.00 and 25.00 shows
        ' the old steps were replaced, not added to.
        Assert.Equal({"15.00", "25.00"}, Rows("Select Paymoney From Conditiondetail Order By Items"))
        mCond.TxtConditioncode.Text = "E1"
        Press(mCond, "ToolStripDel")
        ' One scalar adds the head and detail counts, so 0 shows the delete emptied both tables.
        Assert.Equal(0L, Scalar("Select (Select Count(*) From Conditionhead) + (Select Count(*) From Conditiondetail)"))
        NoErrorShown()
    End Sub
#End Region

#Region "Job 19: bank/cash books"
    <Fact>
    Public Sub Bookcode_Saved_DuplicateRefused_SeekLoadsIt_EditAndDelete()
        Start()
        Dim mBook As Frm_bookcode = Open(Of Frm_bookcode)("mnuBookcode")
        ' The same four values are typed on each pass, so the second Save meets BK1 already
        ' stored.
        For i As Integer = 1 To 2
            mBook.TxtBookcode.Text = "BK1"
            mBook.TxtBookdes.Text = "Cash"
            mBook.TxtBookname.Text = "Main bank"
            mBook.TxtBookacc.Text = "123-4"
            Press(mBook, "ToolStripSave")
        Next
        Assert.Equal(DupMsg, LastMessage())
        Assert.Equal({"BK1|Cash|Main bank|123-4"}, Rows("Select Bookcode, Bookdes, Bookname, Bookacc From Bookcode"))
        Press(mBook, "ToolStripClear")
        ChooseInSeek(Of Frm_seekbookcode)(mBook, "BtnSeek", "Bookcode", "BK1")
        Assert.Equal("Main bank", mBook.TxtBookname.Text)
        mBook.TxtBookname.Text = "Second bank"
        Press(mBook, "ToolStripSave")
        ' The seek put the screen in edit mode, so the new bank name updates BK1 instead of being
        ' refused as a duplicate.
        Assert.Equal("Second bank", Scalar("Select Bookname From Bookcode Where Bookcode='BK1'"))
        mBook.TxtBookcode.Text = "BK1"
        Press(mBook, "ToolStripDel")
        Assert.Equal(0L, Scalar("Select Count(*) From Bookcode"))
        NoErrorShown()
    End Sub
#End Region

#Region "Job 20: account codes"
    <Fact>
    Public Sub Acccode_Saved_PaytypeTakenRefused_SeekReturnsIt_MainTypeNotDeleted()
        Start()
        Dim mAcc As Frm_acccode = Open(Of Frm_acccode)("mnuAcccode")
        ' Only code, description and money are set. The stored row shows Acctype 1 and Paytype 10,
        ' so those are what the screen stores when nothing else is picked, and 12.5 is stored as
        ' 12.50.
        mAcc.TxtAcccode.Text = "4100"
        mAcc.TxtAccdes.Text = "Parking"
        mAcc.TxtPaymoney.Value = 12.5D
        Press(mAcc, "ToolStripSave")
        Assert.Equal({"Parking|1|10|12.50"}, Rows("Select Accdes, Acctype, Paytype, Paymoney From Acccode Where Acccode='4100'"))
        ' Pay type 11 belongs to one account code only: the shipped rent account 4001.
        mAcc.TxtAcccode.Text = "4101"
        Pick(mAcc, "ComboPaytype1", "11")
        Press(mAcc, "ToolStripSave")
        ' The message here is not DupMsg, because the code 4101 itself is new. The refusal comes
        ' from the pay type already being taken.
        Assert.Equal("ข้อมูลชนิดบัญชีซ้ำ โปรดตรวจสอบ !", LastMessage())
        ' 10 is the count before this Save, made up of the rows Start provides plus 4100. The
        ' refused Save therefore added nothing.
        Assert.Equal(10L, Scalar("Select Count(*) From Acccode"))
        ' Frm_seekacccode hands the chosen code back to Frm_acccode, which loads it.
        Press(mAcc, "ToolStripClear")
        ChooseInSeek(Of Frm_seekacccode)(mAcc, "BtnSeek", "Acccode", "4001")
        Assert.Equal("4001", myFormParameterStrA)
        ' The loaded description is compared with its stored text, and LabelPaytype shows 11, so
        ' the loaded code's pay type reaches the label.
        Assert.Equal("ค่าเช่า-ส่วนกลาง", mAcc.TxtAccdes.Text)
        Assert.Equal("11", mAcc.LabelPaytype.Text)
        Press(mAcc, "ToolStripDel")
        ' Delete on the loaded main code is refused with its own message, and the count stays at
        ' 10.
        Assert.Equal("ไม่สามารถลบข้อมูลนี้ได้เนื่องจาก เป็นเลขบัญชีหลัก !", LastMessage())
        Assert.Equal(10L, Scalar("Select Count(*) From Acccode"))
        ' Nor when its code is typed over a loaded general code (4100) before Delete.
        ChooseInSeek(Of Frm_seekacccode)(mAcc, "BtnSeek", "Acccode", "4100")
        mAcc.TxtAcccode.Text = "4001"
        Press(mAcc, "ToolStripDel")
        ' The count staying at 10 also shows that 4100, the row actually loaded, was not deleted
        ' in place of 4001.
        Assert.Equal(10L, Scalar("Select Count(*) From Acccode"))
        ' An expense code of the general type 20 is renamed through Edit and can be deleted.
        Press(mAcc, "ToolStripClear")
        mAcc.TxtAcccode.Text = "5000"
        ' Acctype "2" is picked, and the query below expects Paytype 20 for it, though no pay type
        ' is chosen here.
        Pick(mAcc, "ComboAcctype", "2")
        Press(mAcc, "ToolStripSave")
        ChooseInSeek(Of Frm_seekacccode)(mAcc, "BtnSeek", "Acccode", "5000")
        ' 5000 is loaded through the seek and its code is typed over before Save, so the row is
        ' renamed. The query finds 5100 and no 5000.
        mAcc.TxtAcccode.Text = "5100"
        Press(mAcc, "ToolStripSave")
        Assert.Equal({"4100|10", "5100|20"}, Rows("Select Acccode, Paytype From Acccode Where Paytype In ('10', '20') Order By Acccode"))
        ChooseInSeek(Of Frm_seekacccode)(mAcc, "BtnSeek", "Acccode", "5100")
        Press(mAcc, "ToolStripDel")
        ' Deleting the loaded 5100 leaves only 4100 among the pay types 10 and 20.
        Assert.Equal({"4100|10"}, Rows("Select Acccode, Paytype From Acccode Where Paytype In ('10', '20')"))
        NoErrorShown()
    End Sub
#End Region

#Region "Jobs 22-23: nationalities and occupations (lists edited in a grid)"
    ''' <summary>Opens a list screen, types two rows into its grid and saves.</summary>
    Private Function SaveList(Of T As Form)(ByVal mMenu As String, ByVal mField As String, ByVal mFirst As String, ByVal mSecond As String) As T
        ' Member's result is assigned to a GridView with no cast, the same way as in ChooseInSeek.
        Dim mScreen As T = Open(Of T)(mMenu)
        Dim mView As GridView = Member(mScreen, "GridView")
        SetCell(mView, 0, mField, mFirst)
        ' Rows 0 and 3 are filled and rows 1 and 2 are left as the grid has them. Callers find
        ' exactly two stored codes, so rows without a value are not saved.
        SetCell(mView, 3, mField, mSecond)
        Press(mScreen, "ToolStripSave")
        Return mScreen
    End Function

    <Fact>
    Public Sub Nationcode_ListSavedAndListedInArcode_DeletedList_EmptyListRefused()
        Start()
        Dim mList As Frm_nationcode = SaveList(Of Frm_nationcode)("mnuNationcode", "Nationcode", "Thai", "Lao")
        Assert.Equal({"Lao", "Thai"}, Rows("Select Nationcode From Nationcode Order By Nationcode"))
        Assert.Contains("Lao", Items(Open(Of Frm_arcode)("ToolsBtnArcode"), "ComboNationcode"))
        ' Delete empties the whole list, not one row: the count drops to 0.
        Press(mList, "ToolStripDel")
        Assert.Equal(0L, Scalar("Select Count(*) From Nationcode"))
        ' Messages is cleared so the next assert sees only what this Save shows, which must be one
        ' WarningMsg and nothing else.
        Messages.Clear()
        Press(mList, "ToolStripSave")
        Assert.Equal({WarningMsg}, Messages)
        NoErrorShown()
    End Sub

    <Fact>
    Public Sub Nationcode_StoredCodeNotChangedWithoutEditRight()
        Start()
        Query("Insert Into Nationcode (Nationcode) Values ('Thai')")
        ' This Permission row allows adding but not editing for '001'.
        Query("Insert Into Permission (Usercode, Formname, Canopen, Canadd, Canedit, Candelete, Canprint, Candesign) Values ('001', 'Frm_nationcode', 'Y', 'Y', 'N', 'Y', 'Y', 'Y')")
        Dim mList As Frm_nationcode = Open(Of Frm_nationcode)("mnuNationcode")
        SetCell(mList.GridView, 0, "Nationcode", "Lao")
        Press(mList, "ToolStripSave")
        ' The stored value was overwritten in the grid, yet the table still holds only the old
        ' value. Without edit rights, the change is neither stored as an edit nor added as a new
        ' code.
        Assert.Equal({"Thai"}, Rows("Select Nationcode From Nationcode"))
    End Sub

    <Fact>
    Public Sub Occcode_ListSavedAndListedInArcode_RemovedRowDropped()
        Start()
        Dim mList As Frm_occcode = SaveList(Of Frm_occcode)("mnuOcccode", "Occcode", "Teacher", "Nurse")
        Assert.Equal({"Nurse", "Teacher"}, Rows("Select Occcode From Occcode Order By Occcode"))
        Assert.Contains("Nurse", Items(Open(Of Frm_arcode)("ToolsBtnArcode"), "ComboOcccode"))
        ' The last grid row is focused and then removed. After Save, one of the two codes is left,
        ' so the removed row was a coded one.
        mList.GridView.FocusedRowHandle = mList.GridView.RowCount - 1
        Press(mList, "BtnRemoveItem")
        Press(mList, "ToolStripSave")
        Assert.Equal(1L, Scalar("Select Count(*) From Occcode"))
        NoErrorShown()
    End Sub
#End Region

#Region "Job 24: tenants"
    <Fact>
    Public Sub Arcode_RunningCodeSavedWithGroupContactCarAndPicture_SeekReturnsIt_DuplicateRefused_Delete()
        Start()
        SaveCodeTwice(Of Frm_argroupcode)("mnuArgroupcode", "AG2", "Staff")
        Dim mTenant As Frm_arcode = Open(Of Frm_arcode)("ToolsBtnArcode")
        Press(mTenant, "BtnRundoc")
        ' BtnRundoc fills TxtArcode with "AR" and RunDigit(1). After the Save, the Docno counter
        ' Arcoderun reads 1.
        Assert.Equal("AR" & RunDigit(1), mTenant.TxtArcode.Text)
        mTenant.TxtArname.Text = "Somchai"
        Pick(mTenant, "ComboArgroupcode", "AG2")
        ' One contact row and one car row are typed, and each is expected in its own table under
        ' the tenant's code.
        SetCell(mTenant.GridView, 0, "Contractname", "Somsri")
        SetCell(mTenant.GridViewCar, 0, "Carregno", "1กข 1234")
        Dim mBytes() As Byte = PickPicture(mTenant)
        Press(mTenant, "ToolStripSave")
        Dim mCode As String = "AR" & RunDigit(1)
        ' Usercode 001 is stored with the tenant though no box on the screen sets it.
        Assert.Equal({mCode & "|Somchai|AG2|001"}, Rows("Select Arcode, Arname, Argroupcode, Usercode From Arcode"))
        Assert.Equal(1, CInt(Scalar("Select Arcoderun From Docno")))
        Assert.Equal(mBytes, CType(Scalar("Select Arpicture From Arcode"), Byte()))
        Assert.Equal({mCode & "|Somsri"}, Rows("Select Arcode, Contractname From Arcontract"))
        Assert.Equal({mCode & "|1กข 1234"}, Rows("Select Arcode, Carregno From Arcar"))
        ' Typing the saved code again makes the next Save meet the stored tenant.
        mTenant.TxtArcode.Text = mCode
        Press(mTenant, "ToolStripSave")
        Assert.Equal(DupMsg, LastMessage())
        ' Frm_seekarcode hands the chosen tenant back to Frm_arcode, which loads it.
        Press(mTenant, "ToolStripClear")
        ChooseInSeek(Of Frm_seekarcode)(mTenant, "BtnSeek", "Arcode", mCode)
        Assert.Equal(mCode, myFormParameterStrA)
        Assert.Equal("Somchai", mTenant.TxtArname.Text)
        Assert.Equal("AG2 = Staff", mTenant.ComboArgroupcode.Text)
        Assert.Equal("Somsri", mTenant.GridView.GetRowCellValue(0, "Contractname"))
        Assert.NotNull(mTenant.Picture.Image)
        ' Delete follows the seek without retyping the code. The sum of three counts shows the
        ' contacts and the car were removed with the tenant.
        Press(mTenant, "ToolStripDel")
        Assert.Equal(0L, Scalar("Select (Select Count(*) From Arcode) + (Select Count(*) From Arcontract) + (Select Count(*) From Arcar)"))
        NoErrorShown()
    End Sub

    <Fact>
    Public Sub Arcode_StoredContactWithoutName_EditStillSaved()
        Start()
        Dim mTenant As Frm_arcode = Open(Of Frm_arcode)("ToolsBtnArcode")
        Press(mTenant, "BtnRundoc")
        ' The generated code is kept for the inserted contact row and for the seek.
        Dim mCode As String = mTenant.TxtArcode.Text
        mTenant.TxtArname.Text = "Somchai"
        Press(mTenant, "ToolStripSave")
        ' A stored contact row whose name is NULL is loaded with the tenant and skipped on saving.
        Query("Insert Into Arcontract (Arcode, Items, Contractname) Values (@Arcode, 1, NULL)", "@Arcode", mCode)
        ChooseInSeek(Of Frm_seekarcode)(mTenant, "BtnSeek", "Arcode", mCode)
        mTenant.TxtArname.Text = "Somsak"
        ' The edit must still save with the NULL contact loaded, and NoErrorShown below checks
        ' that no error message appeared.
        Press(mTenant, "ToolStripSave")
        Assert.Equal("Somsak", Scalar("Select Arname From Arcode"))
        NoErrorShown()
    End Sub
#End Region

#Region "Job 26: suppliers"
    <Fact>
    Public Sub Apcode_RunningCodeSavedWithGroupAndPicture_SeekReturnsIt_DuplicateRefused_EditAndDelete()
        Start()
        SaveCodeTwice(Of Frm_apgroupcode)("mnuApgroupcode", "PG2", "Water supply")
        Dim mSupplier As Frm_apcode = Open(Of Frm_apcode)("mnuApcode")
        Press(mSupplier, "BtnRundoc")
        ' Suppliers use the same running-code scheme as tenants, with "AP" and the Docno column
        ' Apcoderun.
        Dim mCode As String = "AP" & RunDigit(1)
        Assert.Equal(mCode, mSupplier.TxtApcode.Text)
        mSupplier.TxtApname.Text = "Siam Water"
        Pick(mSupplier, "ComboApgroupcode", "PG2")
        Dim mBytes() As Byte = PickPicture(mSupplier)
        Press(mSupplier, "ToolStripSave")
        Assert.Equal({mCode & "|Siam Water|PG2|001"}, Rows("Select Apcode, Apname, Apgroupcode, Usercode From Apcode"))
        Assert.Equal(1, CInt(Scalar("Select Apcoderun From Docno")))
        Assert.Equal(mBytes, CType(Scalar("Select Appicture From Apcode"), Byte()))
        mSupplier.TxtApcode.Text = mCode
        Press(mSupplier, "ToolStripSave")
        Assert.Equal(DupMsg, LastMessage())
        ' Frm_seekapcode hands the chosen supplier back to Frm_apcode, which loads it.
        Press(mSupplier, "ToolStripClear")
        ChooseInSeek(Of Frm_seekapcode)(mSupplier, "BtnSeek", "Apcode", mCode)
        Assert.Equal(mCode, myFormParameterStrA)
        Assert.Equal("Siam Water", mSupplier.TxtApname.Text)
        Assert.Equal("PG2 = Water supply", mSupplier.ComboApgroupcode.Text)
        Assert.NotNull(mSupplier.Picture.Image)
        mSupplier.TxtApname.Text = "Siam Water Co."
        ' The loaded supplier is edited in place, and its picture bytes must survive a Save made
        ' without picking a file.
        Press(mSupplier, "ToolStripSave")
        Assert.Equal("Siam Water Co.", Scalar("Select Apname From Apcode"))
        Assert.Equal(mBytes, CType(Scalar("Select Appicture From Apcode"), Byte()))
        mSupplier.TxtApcode.Text = mCode
        Press(mSupplier, "ToolStripDel")
        Assert.Equal(0L, Scalar("Select Count(*) From Apcode"))
        NoErrorShown()
    End Sub
#End Region

#Region "Frm_seekpersoncode (opened by the users screen)"
    <Fact>
    Public Sub Seekpersoncode_ReturnsTheChosenUserToPersoncode()
        Start()
        ' ToolsBtnPersoncode sits on a ribbon panel that is not shown: its handler is called as its click raises it.
        CallPrivate(Main, "ToolsBtnPersoncode_Click_1", Main, EventArgs.Empty)
        ' The users screen was opened by the handler and not by Open, so it is fetched with
        ' Screen.
        Dim mUsers As Frm_personcode = Screen(Of Frm_personcode)()
        ' User 001 is expected to exist right after Start, and its stored name is checked after
        ' the seek loads it.
        ChooseInSeek(Of Frm_seekpersoncode)(mUsers, "BtnSeek", "Personcode", "001")
        Assert.Equal("001", myFormParameterStrA)
        Assert.Equal("001", mUsers.TxtPersoncode.Text)
        Assert.Equal("Admin", mUsers.TxtPersonname.Text)
        NoErrorShown()
    End Sub
#End Region
End Class
