Imports System.ComponentModel
Imports System.Globalization
Imports ERP.Public.EMVC.V_Object

Namespace Tools

    ''' <summary>
    ''' A captioned text box. Noe_Text decides what may be typed: numbers for the numeric types,
    ''' shown with thousands separators for the money types (Value and Val_Value give them
    ''' without). TextChanged follows the inner text; setting Value to what is already shown
    ''' raises nothing.
    ''' </summary>
    Public Class UC_TextBox
        Inherits UC_Object

        Private WithEvents txt As New TextBox
        ''' <summary>
        ''' String is the default: no key filtering and no thousands separators.
        ''' </summary>
        Private _Noe_Text As DataType = DataType.[String]

        Public Sub New()
            txt.BorderStyle = BorderStyle.FixedSingle
            Controls.Add(txt)
        End Sub

        Protected Overrides ReadOnly Property Editor As Control
            Get
                Return txt
            End Get
        End Property

        Public Property Noe_Text As DataType
            Get
                Return _Noe_Text
            End Get
            Set(value As DataType)
                _Noe_Text = value
                ' Numeric types force left-to-right text; changing back to a non-numeric type does
                ' not restore the direction.
                If Is_Numeric() Then txt.RightToLeft = RightToLeft.No
            End Set
        End Property

        Public Property Max_Len As Integer
            Get
                Return txt.MaxLength
            End Get
            Set(value As Integer)
                ' Zero or a negative length means the 32767-character limit.
                txt.MaxLength = If(value > 0, value, 32767)
            End Set
        End Property

        Public Property PasswordChar As Char
            Get
                Return txt.PasswordChar
            End Get
            Set(value As Char)
                txt.PasswordChar = value
            End Set
        End Property

        <DefaultValue(False)>
        Public Property Z_ReadOnly As Boolean
            Get
                Return txt.ReadOnly
            End Get
            Set(value As Boolean)
                txt.ReadOnly = value
            End Set
        End Property

        ''' <summary>Latin text typed left to right.</summary>
        <DefaultValue(False)>
        Public Property IS_EN As Boolean
            Get
                ' This reads the box's direction, so every numeric type also reports True here.
                Return txt.RightToLeft = RightToLeft.No
            End Get
            Set(value As Boolean)
                ' A numeric type stays left-to-right even when IS_EN is set to False.
                txt.RightToLeft = If(value Or Is_Numeric(), RightToLeft.No, RightToLeft.Inherit)
            End Set
        End Property

        ''' <summary>The text, without thousands separators for the money types.</summary>
        Public Property Value As String
            Get
                If Is_Money() Then Return txt.Text.Replace(",", "")
                Return txt.Text
            End Get
            Set(value As String)
                Dim S As String = If(value, "")
                ' For example, "1234567.5" is shown as "1,234,567.5", and "1,234" is first
                ' stripped to "1234" before reformatting.
                If Is_Money() Then S = Format_Money(S)
                ' TextBox raises TextChanged only when the text really changes.
                txt.Text = S
            End Set
        End Property

        ''' <summary>The number in the text, 0 when there is none.</summary>
        Public ReadOnly Property Val_Value As Double
            Get
                ' The commas are removed because Val stops at the first character it cannot read.
                ' "1,250,000" gives 1250000, while text with no leading number gives 0.
                Return Val(txt.Text.Replace(",", ""))
            End Get
        End Property

        Public Sub Clear()
            Value = ""
        End Sub

        Protected Overrides Function Is_Filled() As Boolean
            ' For a numeric type, a typed 0 counts as empty, so a required control holding "0"
            ' fails Check_Validate.
            If Is_Numeric() Then Return Val_Value <> 0
            Return Trim(txt.Text) <> ""
        End Function

        Private Function Is_Numeric() As Boolean
            Select Case _Noe_Text
                Case DataType.Amount, DataType.Currence_Amount, DataType.[Decimal], DataType.Decimal_Plus,
                     DataType.[Double], DataType.GeneralNumeric, DataType.Int, DataType.Mobile, DataType.Money,
                     DataType.Num_Char, DataType.Number, DataType.Numeric, DataType.Price, DataType.Rial,
                     DataType.Row_ID_INT, DataType.Type_Double, DataType.Type_DoublePoint
                    Return True
            End Select
            Return False
        End Function

        Private Function Is_Money() As Boolean
            Select Case _Noe_Text
                ' The money types are a subset of the numeric ones and are the only ones shown
                ' with separators.
                Case DataType.Money, DataType.Price, DataType.Rial, DataType.Currence_Amount
                    Return True
            End Select
            Return False
        End Function

        ''' <summary>Whole numbers only: codes, counts and phone numbers.</summary>
        Private Function Is_Integer() As Boolean
            Select Case _Noe_Text
                ' For these types, neither "." nor "-" may be typed.
                Case DataType.Int, DataType.Mobile, DataType.Num_Char, DataType.Number, DataType.Numeric, DataType.Row_ID_INT
                    Return True
            End Select
            Return False
        End Function

        Private Shared Function Format_Money(ByVal S As String) As String
            Dim N As Double
            ' The invariant culture reads "." as the decimal point and "," as the group separator.
            ' Text that does not parse is returned as typed.
            If Double.TryParse(S.Replace(",", ""), NumberStyles.Float, CultureInfo.InvariantCulture, N) Then
                ' Up to four decimals are kept, with rounding: 1234.56789 becomes "1,234.5679" and
                ' 0.5 becomes "0.5".
                Return N.ToString("#,##0.####", CultureInfo.InvariantCulture)
            End If
            Return S
        End Function

        Private Sub txt_TextChanged(sender As Object, e As EventArgs) Handles txt.TextChanged
            ' Raising the control's own TextChanged lets handlers on UC_TextBox see every change
            ' of the inner text.
            OnTextChanged(e)
        End Sub

        Private Sub txt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt.KeyPress
            ' In a single-line box, Enter acts like Tab; a multiline box keeps Enter for a new
            ' line.
            If e.KeyChar = ChrW(13) AndAlso Not txt.Multiline Then
                e.Handled = True
                Next_Control()
                Exit Sub
            End If
            ' Non-numeric types, and control keys such as Backspace, pass through unfiltered.
            If Not Is_Numeric() OrElse Char.IsControl(e.KeyChar) Then Exit Sub
            ' Persian and Arabic-Indic digits are typed as Latin ones.
            Dim C As Char = e.KeyChar
            ' Extended Arabic-Indic digits map to '0'..'9': for example, U+06F5 gives &H6F5 -
            ' &H6F0 + 48 = 53, which is '5'.
            If C >= ChrW(&H6F0) AndAlso C <= ChrW(&H6F9) Then C = ChrW(AscW(C) - &H6F0 + 48)
            If C >= ChrW(&H660) AndAlso C <= ChrW(&H669) Then C = ChrW(AscW(C) - &H660 + 48)
            ' A digit is accepted. A '.' is accepted only for non-integer types when the text has
            ' none yet. A '-' is accepted only for non-integer types, with the caret at the start.
            If Char.IsDigit(C) OrElse (C = "."c AndAlso Not Is_Integer() AndAlso Not txt.Text.Contains(".")) _
                OrElse (C = "-"c AndAlso Not Is_Integer() AndAlso txt.SelectionStart = 0) Then
                ' A converted digit cannot be sent on as the original key, so the key is swallowed
                ' and the Latin digit is inserted at the caret instead.
                If C <> e.KeyChar Then
                    e.Handled = True
                    txt.SelectedText = C
                End If
            Else
                e.Handled = True
            End If
        End Sub

        Private Sub txt_Leave(sender As Object, e As EventArgs) Handles txt.Leave
            ' The getter strips the commas and the setter formats again, so "1234567" typed
            ' becomes "1,234,567" on leaving.
            If Is_Money() Then Value = Value
        End Sub

        Protected Overrides Sub Layout_Editor(ByVal Area As Rectangle)
            ' Areas taller than 45 pixels get a multiline box; the default height of 36 gives a
            ' single line.
            txt.Multiline = Area.Height > 45
            If txt.Multiline Then
                txt.ScrollBars = ScrollBars.Vertical
                ' A 2-pixel margin is left above and below.
                txt.SetBounds(0, 2, Area.Width, Math.Max(0, Area.Height - 4))
            Else
                Place_Line(txt, 0, Area.Width, Area)
            End If
        End Sub

    End Class

End Namespace
