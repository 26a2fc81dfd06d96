Imports System.ComponentModel

Namespace Tools

    ''' <summary>
    ''' The common base of the caption + editor controls (UC_TextBox, UC_ComboBox, the pickers and
    ''' the date boxes): a caption on the right, Label_Size pixels wide, a red mark for a required
    ''' value, and the editor in the rest of the width, laid out by the derived control.
    ''' </summary>
    Public Class UC_Object
        Inherits UserControl

        ''' <summary>How the editor is sized beside the caption. The value 1 has no name.</summary>
        Public Enum Noe_Size
            NUll = 0
            Auto = 2
            Fill = 3
            Fixed = 4
            Sabet = 5
            Small = 6
            Regular = 7
            Large = 8
            L = 9
            L4 = 10
            Less = 11
            Packing = 12
            Bottom = 13
            Radif = 14
            Normal_Row = 15
            IS_Edit = 16
            TextBox_Auto_Size = 17
            Auto_Text_Size = 18
            Fix_100ّ = 19
        End Enum

        Protected ReadOnly lblCaption As New System.Windows.Forms.Label
        Private ReadOnly lblValidate As New System.Windows.Forms.Label
        Private _Label_Size As Integer = 100
        Private _Text_Size As Integer = 150
        Private _Caption_Visible As Boolean = True
        Private _Caption_Color As Color = Color.Empty
        Private _IS_Validate As Boolean
        Private _Validate_Visible As Boolean

        Public Sub New()
            ' No layout until the derived control has made its editor.
            SuspendLayout()
            lblCaption.TextAlign = ContentAlignment.MiddleRight
            lblCaption.AutoSize = False
            lblCaption.RightToLeft = RightToLeft.Yes
            lblValidate.Text = "*"
            lblValidate.ForeColor = Color.Red
            lblValidate.AutoSize = False
            lblValidate.TextAlign = ContentAlignment.MiddleCenter
            lblValidate.Visible = False
            Controls.Add(lblValidate)
            Controls.Add(lblCaption)
            Size = New Size(250, 36)
            ResumeLayout(False)
        End Sub

        Public Property Caption As String
            Get
                Return lblCaption.Text
            End Get
            Set(value As String)
                lblCaption.Text = value
            End Set
        End Property

        Public Property Caption_Color As Color
            Get
                Return _Caption_Color
            End Get
            Set(value As Color)
                _Caption_Color = value
                lblCaption.ForeColor = If(value.IsEmpty, ForeColor, value)
            End Set
        End Property

        <DefaultValue(True)>
        Public Property Caption_Visible As Boolean
            Get
                Return _Caption_Visible
            End Get
            Set(value As Boolean)
                _Caption_Visible = value
                lblCaption.Visible = value
                PerformLayout()
            End Set
        End Property

        Public Property Label_Size As Integer
            Get
                Return _Label_Size
            End Get
            Set(value As Integer)
                _Label_Size = Math.Max(0, value)
                PerformLayout()
            End Set
        End Property

        Public Property Text_Size As Integer
            Get
                Return _Text_Size
            End Get
            Set(value As Integer)
                _Text_Size = value
                PerformLayout()
            End Set
        End Property

        Public Property Text_Auto_Size As Noe_Size

        ''' <summary>A required value: Check_Validate fails while the control is empty.</summary>
        <DefaultValue(False)>
        Public Property IS_Validate As Boolean
            Get
                Return _IS_Validate
            End Get
            Set(value As Boolean)
                _IS_Validate = value
                lblValidate.Visible = _IS_Validate And _Validate_Visible
            End Set
        End Property

        ''' <summary>Shows the red mark of a required value.</summary>
        <DefaultValue(False)>
        Public Property Validate_Visible As Boolean
            Get
                Return _Validate_Visible
            End Get
            Set(value As Boolean)
                _Validate_Visible = value
                lblValidate.Visible = _IS_Validate And _Validate_Visible
            End Set
        End Property

        ''' <summary>Shows or hides the control and makes it required or not, together.</summary>
        Public Sub Valid_AND_Visible(ByVal value As Boolean)
            Visible = value
            IS_Validate = value
        End Sub

        ''' <summary>
        ''' False, with an error balloon and the focus on the control, when the content is malformed
        ''' or, for a required control, empty; a disabled control is not checked. Message replaces
        ''' the balloon's default text.
        ''' </summary>
        Public Function Check_Validate(Optional ByVal Message As String = Nothing) As Boolean
            If Not Enabled OrElse Is_Well_Formed() AndAlso (Not IS_Validate OrElse Is_Filled()) Then Return True
            If Message = Nothing Then
                Message = If(Is_Filled(), "مقدار وارد شده معتبر نیست", "لطفا مقدار را وارد کنید")
            End If
            Focus()
            Tooltip_Error(Message)
            Return False
        End Function

        ''' <summary>Shows an error balloon on the control, titled with its caption.</summary>
        Public Sub Tooltip_Error(ByVal Message As String)
            Public_MDLS.PM_EmptyError(Me, Caption, Message, 2500, ToolTipIcon.Error)
        End Sub

        Protected Overridable Function Is_Filled() As Boolean
            Return True
        End Function

        Protected Overridable Function Is_Well_Formed() As Boolean
            Return True
        End Function

        ''' <summary>The control that takes the focus.</summary>
        Protected Overridable ReadOnly Property Editor As Control
            Get
                Return Nothing
            End Get
        End Property

        ''' <summary>Focuses the editor, first bringing forward the tab pages that hold the control.</summary>
        Public Shadows Function Focus() As Boolean
            Dim P As Control = Me
            Do While P IsNot Nothing
                If TypeOf P Is TabPage AndAlso TypeOf P.Parent Is TabControl Then CType(P.Parent, TabControl).SelectedTab = CType(P, TabPage)
                P = P.Parent
            Loop
            If Editor IsNot Nothing AndAlso Editor.CanFocus Then Return Editor.Focus()
            Return MyBase.Focus()
        End Function

        Protected Overrides Sub OnForeColorChanged(e As EventArgs)
            MyBase.OnForeColorChanged(e)
            If _Caption_Color.IsEmpty Then lblCaption.ForeColor = ForeColor
        End Sub

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            Dim W As Integer = ClientSize.Width, H As Integer = ClientSize.Height
            Dim LS As Integer = If(_Caption_Visible, Math.Min(_Label_Size, W), 0)
            lblCaption.SetBounds(W - LS, 0, LS, H)
            lblValidate.SetBounds(Math.Max(0, W - LS), 0, 12, H)
            Layout_Editor(New Rectangle(0, 0, Math.Max(0, W - LS), H))
        End Sub

        ''' <summary>Places the editor in Area, the width left of the caption.</summary>
        Protected Overridable Sub Layout_Editor(ByVal Area As Rectangle)
        End Sub

        ''' <summary>Centres a single-line control of its own height vertically in Area.</summary>
        Protected Shared Sub Place_Line(ByVal C As Control, ByVal Left As Integer, ByVal Width As Integer, ByVal Area As Rectangle)
            C.SetBounds(Left, Math.Max(0, (Area.Height - C.Height) \ 2), Math.Max(0, Width), C.Height)
        End Sub

        ''' <summary>A button at the left of Area, tall enough to show its text.</summary>
        Protected Shared Sub Place_Button(ByVal B As Control, ByVal Width As Integer, ByVal Area As Rectangle)
            Dim H As Integer = Math.Min(Area.Height, 28)
            B.SetBounds(0, (Area.Height - H) \ 2, Width, H)
        End Sub

        ''' <summary>Enter moves to the next control, as Tab does.</summary>
        Protected Sub Next_Control()
            If Parent IsNot Nothing Then Parent.SelectNextControl(Me, True, True, True, True)
        End Sub

    End Class

End Namespace
