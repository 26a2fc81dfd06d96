Imports System.Globalization

Namespace Tools

    ''' <summary>
    ''' A captioned Persian (solar hijri) date, Value "yyyy/MM/dd" ("" when empty). Miladi_Value is
    ''' the same day in the Gregorian calendar (New Date(0) when empty). Up and Down change the day.
    ''' </summary>
    Public Class UC_Date
        Inherits UC_Object

        ''' <summary>
        ''' One shared calendar is used only for conversions and reads, so every instance can use
        ''' it.
        ''' </summary>
        Protected Shared ReadOnly PC As New PersianCalendar
        Protected WithEvents txt As New TextBox

        Public Sub New()
            txt.BorderStyle = BorderStyle.FixedSingle
            txt.RightToLeft = RightToLeft.No
            txt.TextAlign = HorizontalAlignment.Center
            ' Text_Length is overridable and called here, so UC_Date_Time gets 16 when it is
            ' built.
            txt.MaxLength = Text_Length()
            Controls.Add(txt)
        End Sub

        Protected Overrides ReadOnly Property Editor As Control
            Get
                Return txt
            End Get
        End Property

        Protected Overridable Function Text_Length() As Integer
            Return 10
        End Function

        ''' <summary>The date (and time) in the box, Nothing when the box is empty or malformed.</summary>
        Protected Function Parse() As Date?
            ' "/", "-", ":" and spaces all separate parts, so date and time can be typed in any of
            ' these forms.
            Dim P() As String = txt.Text.Split(New Char() {"/"c, "-"c, ":"c, " "c}, StringSplitOptions.RemoveEmptyEntries)
            ' Fewer than three parts means there is no date.
            If P.Length < 3 Then Return Nothing
            ' Parts four and five are hour and minute, and they stay 0 when missing. Any part
            ' after the fifth is ignored.
            Dim N(4) As Integer
            For I = 0 To Math.Min(P.Length, 5) - 1
                If Not Integer.TryParse(P(I), N(I)) Then Return Nothing
            Next
            Try
                ' The parts are read as Persian year, month and day. Out-of-range values such as
                ' month 13 throw, which gives Nothing.
                Return PC.ToDateTime(N(0), N(1), N(2), N(3), N(4), 0, 0)
            Catch ex As ArgumentOutOfRangeException
                Return Nothing
            End Try
        End Function

        Protected Overridable Function Format_Date(ByVal D As Date) As String
            ' The year is padded to four digits and month and day to two, so month 1 day 5 shows
            ' as 01 and 05.
            Return String.Format("{0:0000}/{1:00}/{2:00}", PC.GetYear(D), PC.GetMonth(D), PC.GetDayOfMonth(D))
        End Function

        Public Property Value As String
            Get
                Dim D As Date? = Parse()
                If D.HasValue Then Return Format_Date(D.Value)
                ' Unparsable text is returned trimmed as typed, so Value is not always a date.
                ' Is_Well_Formed tells the two cases apart.
                Return Trim(txt.Text)
            End Get
            Set(value As String)
                txt.Text = If(value, "")
                Dim D As Date? = Parse()
                ' Parsable text is rewritten in the standard form. Other text is left as given.
                If D.HasValue Then txt.Text = Format_Date(D.Value)
            End Set
        End Property

        Public Property Miladi_Value As Date
            Get
                Dim D As Date? = Parse()
                ' New Date(0) is DateTime.MinValue and stands for an empty box.
                Return If(D.HasValue, D.Value, New Date(0))
            End Get
            Set(value As Date)
                ' MinValue clears the box, the reverse of the getter.
                txt.Text = If(value = New Date(0), "", Format_Date(value))
            End Set
        End Property

        ''' <summary>Now (today in a UC_Date), moved by Days days and Months months: Reset_Date(0, -1) is a month ago.</summary>
        Public Sub Reset_Date(ByVal Days As Double, ByVal Months As Integer)
            ' Days are added in the Gregorian calendar and months in the Persian one. The time of
            ' day is kept, though UC_Date's format drops it.
            Miladi_Value = PC.AddMonths(Now.AddDays(Days), Months)
        End Sub

        Public Sub Clear()
            txt.Text = ""
        End Sub

        Protected Overrides Function Is_Filled() As Boolean
            Return Trim(txt.Text) <> ""
        End Function

        Protected Overrides Function Is_Well_Formed() As Boolean
            ' An empty box counts as well formed. Whether a value is required is left to
            ' Is_Filled.
            Return Trim(txt.Text) = "" OrElse Parse().HasValue
        End Function

        Private Sub txt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt.KeyPress
            If e.KeyChar = ChrW(13) Then
                e.Handled = True
                Next_Control()
            ElseIf Not Char.IsControl(e.KeyChar) AndAlso Not Char.IsDigit(e.KeyChar) AndAlso "/-: ".IndexOf(e.KeyChar) < 0 Then
                e.Handled = True
            End If
        End Sub

        Private Sub txt_KeyDown(sender As Object, e As KeyEventArgs) Handles txt.KeyDown
            If e.KeyCode <> Keys.Up AndAlso e.KeyCode <> Keys.Down Then Exit Sub
            Dim D As Date? = Parse()
            ' With no parsable date, the change starts from now.
            If Not D.HasValue Then D = Now
            ' Up adds one day and Down subtracts one. Going through Miladi_Value, month and year
            ' boundaries follow the Persian calendar.
            Miladi_Value = D.Value.AddDays(If(e.KeyCode = Keys.Up, 1, -1))
            e.Handled = True
        End Sub

        Private Sub txt_Leave(sender As Object, e As EventArgs) Handles txt.Leave
            ' Leaving the box rewrites a parsable entry in the standard form.
            Value = txt.Text
        End Sub

        Protected Overrides Sub Layout_Editor(ByVal Area As Rectangle)
            Place_Line(txt, 0, Area.Width, Area)
        End Sub

    End Class

    ''' <summary>A captioned Persian date and time, Value "yyyy/MM/dd-HH:mm".</summary>
    Public Class UC_Date_Time
        Inherits UC_Date

        Protected Overrides Function Text_Length() As Integer
            ' Ten characters for the date plus six for "-HH:mm".
            Return 16
        End Function

        Protected Overrides Function Format_Date(ByVal D As Date) As String
            ' The invariant culture keeps the time as Latin digits with ":", so 14:05 is appended
            ' as "-14:05".
            Return MyBase.Format_Date(D) & D.ToString("-HH:mm", CultureInfo.InvariantCulture)
        End Function

    End Class

End Namespace
