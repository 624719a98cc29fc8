' Stand-in for DevExpress XtraEditors (DevExpress.XtraEditors.dll): the CalcEdit, DateEdit and
' TimeEdit boxes that the screens place, the repository items that grid columns edit with, and
' the editor buttons, masks and enums that the designer files set.
' CalcEdit is a numeric text box, DateEdit and TimeEdit are date/time pickers; the Properties
' objects keep what the files set (formats, masks, buttons) and raise ButtonClick.
Imports System.ComponentModel
Imports System.Globalization
Imports DevExpress.Utils
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors.Controls

    Public Enum ButtonPredefines
        Glyph
        Ellipsis
        Combo
        DropDown
    End Enum

    Public Enum TextEditStyles
        Standard
        DisableTextEditor
        HideTextEditor
    End Enum

    Public Enum StyleIndeterminate
        Checked
        Unchecked
        Grayed
        Inactive
    End Enum

    Public Class EditorButton
        Public Sub New()
            Me.New(ButtonPredefines.Ellipsis)
        End Sub
        Public Sub New(ByVal kind As ButtonPredefines)
            Me.Kind = kind
        End Sub
        Public Property Kind As ButtonPredefines
    End Class

    Public Class EditorButtonCollection
        Inherits List(Of EditorButton)
    End Class

    Public Class ButtonPressedEventArgs
        Inherits EventArgs
        Public Sub New(ByVal button As EditorButton)
            Me.Button = button
        End Sub
        Public ReadOnly Property Button As EditorButton
    End Class

    Public Delegate Sub ButtonPressedEventHandler(ByVal sender As Object, ByVal e As ButtonPressedEventArgs)

End Namespace

Namespace DevExpress.XtraEditors.Mask

    Public Enum MaskType
        None
        Numeric
        DateTime
        RegEx
        Simple
    End Enum

    Public Class MaskProperties
        Public Property EditMask As String = ""
        Public Property MaskType As MaskType = MaskType.None
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Repository

    ''' <summary>Settings of an editor; a grid column edits with the one in its ColumnEdit.</summary>
    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize
        Public Property Name As String = ""
        Public Property AutoHeight As Boolean = True
        Public Property [ReadOnly] As Boolean
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property EditFormat As New FormatInfo
        Public ReadOnly Property Mask As New MaskProperties
        Public Property CharacterCasing As CharacterCasing = CharacterCasing.Normal
        Public Property MaxLength As Integer
        Public Property AllowNullInput As DefaultBoolean = DefaultBoolean.Default
        Public Property ValidateOnEnterKey As Boolean
    End Class

    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit
        Public ReadOnly Property Buttons As New EditorButtonCollection
        Public Property TextEditStyle As TextEditStyles = TextEditStyles.Standard
        Public Event ButtonClick As ButtonPressedEventHandler

        ''' <summary>Raises ButtonClick for a press of the editor's button (the first one when the
        ''' editor has several).</summary>
        Public Sub PerformClick(ByVal sender As Object, ByVal button As EditorButton)
            If button Is Nothing AndAlso Buttons.Count > 0 Then button = Buttons(0)
            RaiseEvent ButtonClick(sender, New ButtonPressedEventArgs(button))
        End Sub
    End Class

    Public Class RepositoryItemPopupBase
        Inherits RepositoryItemButtonEdit
        Public Property CloseUpKey As New KeyShortcut
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItemPopupBase
        Public ReadOnly Property Items As New List(Of Object)
    End Class

    Public Class RepositoryItemCalcEdit
        Inherits RepositoryItemPopupBase
    End Class

    Public Class RepositoryItemTimeEdit
        Inherits RepositoryItemButtonEdit
    End Class

    Public Class RepositoryItemDateEdit
        Inherits RepositoryItemPopupBase
        Public ReadOnly Property VistaTimeProperties As New RepositoryItemTimeEdit
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem
        Public Property ValueChecked As Object = True
        Public Property ValueUnchecked As Object = False
        Public Property NullStyle As StyleIndeterminate = StyleIndeterminate.Grayed
    End Class

End Namespace

Namespace DevExpress.XtraEditors

    ''' <summary>A text box with an edit value.</summary>
    Public Class TextEdit
        Inherits TextBox
        Public Event EditValueChanged As EventHandler

        ''' <summary>
        ''' EditValue here is only the box's text. The getter returns Text as a String, and the
        ''' setter stores CStr of the value, so a number that is set comes back as its text. The
        ''' DevExpress TextEdit keeps the assigned object itself as EditValue.
        ''' </summary>
        Public Overridable Property EditValue As Object
            Get
                Return Text
            End Get
            Set(ByVal value As Object)
                Text = If(value Is Nothing OrElse IsDBNull(value), "", CStr(value))
            End Set
        End Property

        Protected Sub OnEditValueChanged()
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            OnTextEdited()
        End Sub

        Protected Overridable Sub OnTextEdited()
            OnEditValueChanged()
        End Sub
    End Class

    ''' <summary>A numeric box: Value (Decimal) and EditValue follow what is typed, and the text
    ''' shows Value in Properties.DisplayFormat (EditFormat while the box has the focus).</summary>
    Public Class CalcEdit
        Inherits TextEdit
        Private mValue As Decimal
        Private mShowing As Boolean

        Public Sub New()
            TextAlign = HorizontalAlignment.Right
            ShowValue()
        End Sub

        Public Shadows ReadOnly Property Properties As New RepositoryItemCalcEdit

        Public Property Value As Decimal
            Get
                Return mValue
            End Get
            Set(ByVal value As Decimal)
                Dim changed As Boolean = (value <> mValue)
                mValue = value
                ShowValue()
                If changed Then OnEditValueChanged()
            End Set
        End Property

        Public Overrides Property EditValue As Object
            Get
                Return mValue
            End Get
            Set(ByVal value As Object)
                ' Nothing or DBNull becomes a Value of 0. The getter then returns 0D, and the box
                ' shows zero in the display format. A DevExpress CalcEdit keeps a null EditValue
                ' and shows an empty box.
                If value Is Nothing OrElse IsDBNull(value) Then
                    Me.Value = 0D
                Else
                    Me.Value = Convert.ToDecimal(value, CultureInfo.CurrentCulture)
                End If
            End Set
        End Property

        ''' <summary>Writes Value into the text in the format that fits the focus.</summary>
        Private Sub ShowValue()
            Dim fmt As FormatInfo = If(Focused, Properties.EditFormat, Properties.DisplayFormat)
            mShowing = True
            Text = fmt.GetDisplayText(mValue)
            mShowing = False
        End Sub

        Protected Overrides Sub OnTextEdited()
            If mShowing Then Exit Sub
            Dim parsed As Decimal
            If Trim(Text) = "" Then
                parsed = 0D
            ElseIf Not Decimal.TryParse(Text, NumberStyles.Number, CultureInfo.CurrentCulture, parsed) Then
                Exit Sub
            End If
            If parsed <> mValue Then
                mValue = parsed
                OnEditValueChanged()
            End If
        End Sub

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            Dim nf As NumberFormatInfo = CultureInfo.CurrentCulture.NumberFormat
            Dim c As String = e.KeyChar.ToString()
            If Not (Char.IsDigit(e.KeyChar) OrElse Char.IsControl(e.KeyChar) OrElse c = nf.NumberDecimalSeparator _
                    OrElse c = nf.NumberGroupSeparator OrElse c = nf.NegativeSign) Then e.Handled = True
            MyBase.OnKeyPress(e)
        End Sub

        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            ShowValue()
            MyBase.OnEnter(e)
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            MyBase.OnLeave(e)
            ShowValue()
        End Sub

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            ' The designer sets the formats after the box exists.
            ShowValue()
        End Sub
    End Class

    ''' <summary>A date picker: DateTime and EditValue.</summary>
    Public Class DateEdit
        Inherits DateTimePicker

        Public Sub New()
            Format = DateTimePickerFormat.Short
        End Sub

        Public ReadOnly Property Properties As New RepositoryItemDateEdit

        Public Property DateTime As Date
            Get
                Return Value
            End Get
            Set(ByVal value As Date)
                Me.Value = InRange(value)
            End Set
        End Property

        Public Property EditValue As Object
            Get
                Return Value
            End Get
            Set(ByVal value As Object)
                ' No value keeps the date shown, as a picker always holds one.
                If value Is Nothing OrElse IsDBNull(value) Then Exit Property
                Me.Value = InRange(CDate(value))
            End Set
        End Property

        Friend Shared Function InRange(ByVal d As Date) As Date
            If d < DateTimePicker.MinimumDateTime Then Return DateTimePicker.MinimumDateTime
            If d > DateTimePicker.MaximumDateTime Then Return DateTimePicker.MaximumDateTime
            Return d
        End Function
    End Class

    ''' <summary>A time picker showing HH:mm:ss: Time, EditValue and Text.</summary>
    Public Class TimeEdit
        Inherits DateTimePicker

        Public Sub New()
            Format = DateTimePickerFormat.Custom
            CustomFormat = "HH:mm:ss"
            ShowUpDown = True
        End Sub

        Public ReadOnly Property Properties As New RepositoryItemTimeEdit

        Public Property Time As Date
            Get
                Return Value
            End Get
            Set(ByVal value As Date)
                ' A time without a date (year 1) takes today's date, as a picker needs one.
                If value < DateTimePicker.MinimumDateTime Then value = Date.Today.Add(value.TimeOfDay)
                Me.Value = DateEdit.InRange(value)
            End Set
        End Property

        Public Property EditValue As Object
            Get
                Return Value
            End Get
            Set(ByVal value As Object)
                If value Is Nothing OrElse IsDBNull(value) Then Exit Property
                If TypeOf value Is TimeSpan Then
                    Time = Date.Today.Add(DirectCast(value, TimeSpan))
                Else
                    Time = CDate(value)
                End If
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return Value.ToString("HH:mm:ss", CultureInfo.InvariantCulture)
            End Get
            Set(ByVal value As String)
                If Trim(value) = "" Then Exit Property
                EditValue = CDate(value)
            End Set
        End Property
    End Class

End Namespace
