' Stand-in for the Infragistics calculator control (Infragistics.Win.UltraWinEditors.UltraWinCalc.
' UltraCalculator) that Frm_calculator shows: a display and buttons for the digits, the decimal
' point, + - × ÷, = and C (clear). The display shows numbers the way the designer's Text "0." does,
' with a point after a whole number. Text is the display; Value is the number shown.

Imports System.ComponentModel
Imports System.Globalization

Namespace Infragistics.Win.UltraWinEditors.UltraWinCalc

    Public Class UltraCalculator
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly mDisplay As New TextBox
        Private ReadOnly mButtons As New List(Of Button)
        Private mEntry As String = ""     ' the number being typed, "" when none
        Private mAccumulator As Decimal
        Private mOperator As String = ""  ' the operator waiting for its second number
        Private mValue As Decimal

        ' Button captions, row by row; Name is "Btn" plus the key's name.
        Private Shared ReadOnly mKeys()() As String = {
            New String() {"7", "8", "9", "÷"},
            New String() {"4", "5", "6", "×"},
            New String() {"1", "2", "3", "-"},
            New String() {"0", ".", "C", "+"},
            New String() {"="}}

        Public Sub New()
            SuspendLayout()
            mDisplay.ReadOnly = True
            mDisplay.TextAlign = HorizontalAlignment.Right
            mDisplay.Font = New Font(FontFamily.GenericSansSerif, 14.0!)
            mDisplay.TabStop = False
            Controls.Add(mDisplay)
            For Each row As String() In mKeys
                For Each key As String In row
                    Dim btn As New Button
                    btn.Text = key
                    btn.Name = "Btn" & KeyName(key)
                    AddHandler btn.Click, AddressOf Button_Click
                    mButtons.Add(btn)
                    Controls.Add(btn)
                Next
            Next
            ShowNumber(0D)
            Size = New Size(263, 272)
            ResumeLayout()
        End Sub

        Private Shared Function KeyName(ByVal key As String) As String
            Select Case key
                Case "." : Return "Point"
                Case "+" : Return "Add"
                Case "-" : Return "Subtract"
                Case "×" : Return "Multiply"
                Case "÷" : Return "Divide"
                Case "=" : Return "Equals"
                Case "C" : Return "Clear"
                Case Else : Return key
            End Select
        End Function

        Public Overrides Property Text As String
            Get
                Return mDisplay.Text
            End Get
            Set(ByVal value As String)
                mDisplay.Text = value
            End Set
        End Property

        ''' <summary>The number in the display.</summary>
        Public ReadOnly Property Value As Decimal
            Get
                Return mValue
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Private Sub Button_Click(ByVal sender As Object, ByVal e As EventArgs)
            Dim key As String = CType(sender, Button).Text
            Try
                Select Case key
                    Case "0" To "9"
                        If mEntry = "0" Then mEntry = ""
                        If mEntry.Length < 20 Then mEntry &= key
                        ShowEntry()
                    Case "."
                        If mEntry = "" Then mEntry = "0"
                        If Not mEntry.Contains(".") Then mEntry &= "."
                        ShowEntry()
                    Case "C"
                        mEntry = ""
                        mOperator = ""
                        mAccumulator = 0D
                        ShowNumber(0D)
                    Case "="
                        If mOperator <> "" Then ShowNumber(Calculate(mAccumulator, mOperator, mValue))
                        mOperator = ""
                        mEntry = ""
                    Case Else
                        ' A second operator in a row only replaces the first one.
                        If mOperator = "" Then
                            mAccumulator = mValue
                        ElseIf mEntry <> "" Then
                            mAccumulator = Calculate(mAccumulator, mOperator, mValue)
                            ShowNumber(mAccumulator)
                        End If
                        mOperator = key
                        mEntry = ""
                End Select
            Catch ex As ArithmeticException
                mEntry = ""
                mOperator = ""
                mAccumulator = 0D
                mValue = 0D
                mDisplay.Text = "Error"
            End Try
        End Sub

        Private Shared Function Calculate(ByVal a As Decimal, ByVal op As String, ByVal b As Decimal) As Decimal
            Select Case op
                Case "+" : Return a + b
                Case "-" : Return a - b
                Case "×" : Return a * b
                Case Else : Return a / b
            End Select
        End Function

        Private Sub ShowEntry()
            mValue = Decimal.Parse(mEntry, CultureInfo.InvariantCulture)
            mDisplay.Text = If(mEntry.Contains("."), mEntry, mEntry & ".")
        End Sub

        Private Sub ShowNumber(ByVal number As Decimal)
            mValue = number
            Dim s As String = number.ToString("0.##########", CultureInfo.InvariantCulture)
            mDisplay.Text = If(s.Contains("."), s, s & ".")
        End Sub

        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            MyBase.OnLayout(e)
            Const gap As Integer = 4
            mDisplay.SetBounds(0, 0, ClientSize.Width, mDisplay.PreferredHeight)
            Dim top As Integer = mDisplay.Height + gap
            Dim w As Integer = (ClientSize.Width - 3 * gap) \ 4
            Dim h As Integer = (ClientSize.Height - top - (mKeys.Length - 1) * gap) \ mKeys.Length
            Dim i As Integer = 0
            For r As Integer = 0 To mKeys.Length - 1
                For c As Integer = 0 To mKeys(r).Length - 1
                    ' A row with one key spans the whole width.
                    Dim bw As Integer = If(mKeys(r).Length = 1, ClientSize.Width, w)
                    mButtons(i).SetBounds(c * (w + gap), top + r * (h + gap), bw, h)
                    i += 1
                Next
            Next
        End Sub

    End Class

End Namespace
