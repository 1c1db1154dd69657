' OzUD: numeric up-down control with a typeable text box and +/- buttons (number or HH:MM time).
Namespace Global.OzUD

    ''' <summary>
    ''' Arguments of OzUD.ValueChanged (no data).
    ''' </summary>
    Public Class ValueChangedEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>
    ''' Up-down control: a text box to type a value and two buttons to step it by Increment.
    ''' </summary>
    Public Class OzUD
        Inherits UserControl

        ''' <summary>Caret position when the text box is entered.</summary>
        Public Enum ENumCulletPosOnEnter
            None
        End Enum

        ''' <summary>Value handling on Enter.</summary>
        Public Enum ENumValueOnEnter
            MinMax
        End Enum

        ''' <summary>ANY: a plain number. TIME: hours shown as HH:MM.</summary>
        Public Enum EnumInputType
            ANY
            TIME
        End Enum

        ''' <summary>Raised whenever Value actually changes.</summary>
        Public Event ValueChanged(ByVal sender As Object, ByVal e As ValueChangedEventArgs)

        Private WithEvents _TB As New TextBox
        Private WithEvents _BAdd As New Button
        Private WithEvents _BSub As New Button
        Private _Value As Decimal = 0D
        Private _Minimum As Decimal = 0D
        Private _Maximum As Decimal = 100D
        Private _DecimalPlaces As Integer = 0
        Private _InputType As EnumInputType = EnumInputType.ANY
        Private _IntTime As Integer = 0

        ''' <summary>
        ''' Builds the text box (filling the control) and the + and - buttons at the right.
        ''' </summary>
        Public Sub New()
            _TB.BorderStyle = BorderStyle.None
            _TB.Dock = DockStyle.Fill
            For Each _B As Button In New Button() {_BAdd, _BSub}
                _B.Dock = DockStyle.Right
                _B.Width = 16
                _B.FlatStyle = FlatStyle.Flat
                _B.TabStop = False
            Next
            _BAdd.Text = "+"
            _BSub.Text = "-"
            ' The text box is added first so it is docked last and fills what the buttons leave.
            Controls.Add(_TB)
            Controls.Add(_BAdd)
            Controls.Add(_BSub)
            Size = New Size(80, 21)
            _ShowValue()
        End Sub

        ''' <summary>Current value, always kept within Minimum..Maximum.</summary>
        Public Property Value As Decimal
            Get
                Return _Value
            End Get
            Set(ByVal value As Decimal)
                Dim _New As Decimal = Math.Min(_Maximum, Math.Max(_Minimum, value))
                Dim _Chg As Boolean = (_New <> _Value)
                _Value = _New
                _ShowValue()
                If _Chg Then RaiseEvent ValueChanged(Me, New ValueChangedEventArgs)
            End Set
        End Property

        ''' <summary>Lowest allowed value; raises Maximum if it is below.</summary>
        Public Property Minimum As Decimal
            Get
                Return _Minimum
            End Get
            Set(ByVal value As Decimal)
                _Minimum = value
                If _Maximum < value Then _Maximum = value
                Me.Value = _Value
            End Set
        End Property

        ''' <summary>Highest allowed value; lowers Minimum if it is above.</summary>
        Public Property Maximum As Decimal
            Get
                Return _Maximum
            End Get
            Set(ByVal value As Decimal)
                _Maximum = value
                If _Minimum > value Then _Minimum = value
                Me.Value = _Value
            End Set
        End Property

        ''' <summary>Step of the + and - buttons.</summary>
        Public Property Increment As Decimal = 1D

        ''' <summary>Number of decimals shown in ANY mode.</summary>
        Public Property DecimalPlaces As Integer
            Get
                Return _DecimalPlaces
            End Get
            Set(ByVal value As Integer)
                _DecimalPlaces = value
                _ShowValue()
            End Set
        End Property

        ''' <summary>ANY (number) or TIME (Value in hours, shown as HH:MM).</summary>
        Public Property InputType As EnumInputType
            Get
                Return _InputType
            End Get
            Set(ByVal value As EnumInputType)
                _InputType = value
                _ShowValue()
            End Set
        End Property

        ''' <summary>
        ''' TIME mode: Value as an HHMMSS number (7:30 is 73000); setting it sets Value.
        ''' ANY mode: a plain number.
        ''' </summary>
        Public Property IntTime As Integer
            Get
                If _InputType = EnumInputType.TIME Then Return _ToIntTime(_Value)
                Return _IntTime
            End Get
            Set(ByVal value As Integer)
                If _InputType = EnumInputType.TIME Then
                    Dim _Sec As Integer = (value \ 10000) * 3600 + ((value \ 100) Mod 100) * 60 + value Mod 100
                    Me.Value = CDec(_Sec) / 3600D
                Else
                    _IntTime = value
                End If
            End Set
        End Property

        ''' <summary>Alignment of the text in the text box.</summary>
        Public Property TextAlign As HorizontalAlignment
            Get
                Return _TB.TextAlign
            End Get
            Set(ByVal value As HorizontalAlignment)
                _TB.TextAlign = value
            End Set
        End Property

        ''' <summary>Back color of the + button.</summary>
        Public Property AddButtonColor As Color
            Get
                Return _BAdd.BackColor
            End Get
            Set(ByVal value As Color)
                _BAdd.BackColor = value
            End Set
        End Property

        ''' <summary>Back color of the - button.</summary>
        Public Property SubButtonColor As Color
            Get
                Return _BSub.BackColor
            End Get
            Set(ByVal value As Color)
                _BSub.BackColor = value
            End Set
        End Property

        ''' <summary>Whether typing is allowed (stored only).</summary>
        Public Property AllowKeyInput As Boolean = True
        ''' <summary>Repeat while a button is held (stored only).</summary>
        Public Property AutoIncrement As Boolean = True
        ''' <summary>Caret position on enter (stored only).</summary>
        Public Property CulletPositionOnEnter As ENumCulletPosOnEnter = ENumCulletPosOnEnter.None
        ''' <summary>Value handling on enter (stored only).</summary>
        Public Property ValueOnEnter As ENumValueOnEnter = ENumValueOnEnter.MinMax
        ''' <summary>Date as a number (stored only).</summary>
        Public Property IntDate As Integer
        ''' <summary>Insert mode (stored only).</summary>
        Public Property InsertMode As Boolean
        ''' <summary>Zero padding length (stored only).</summary>
        Public Property PaddingZeroLength As Integer
        ''' <summary>Preset value (stored only).</summary>
        Public Property Preset As Decimal
        ''' <summary>Selection color (stored only).</summary>
        Public Property SelectionColor As Color
        ''' <summary>Thousands separator (stored only).</summary>
        Public Property ThousandsSeparator As Boolean

        ''' <summary>Hours to HHMMSS, through whole seconds.</summary>
        Private Shared Function _ToIntTime(ByVal _Hours As Decimal) As Integer
            Dim _Sec As Integer = CInt(Math.Round(_Hours * 3600D))
            Return (_Sec \ 3600) * 10000 + ((_Sec Mod 3600) \ 60) * 100 + _Sec Mod 60
        End Function

        ''' <summary>Shows Value in the text box; in TIME mode as HH:MM of IntTime.</summary>
        Private Sub _ShowValue()
            If _InputType = EnumInputType.TIME Then
                _TB.Text = (IntTime \ 10000).ToString("00") & ":" & ((IntTime \ 100) Mod 100).ToString("00")
            Else
                _TB.Text = _Value.ToString("F" & _DecimalPlaces.ToString)
            End If
        End Sub

        ''' <summary>Takes the typed text as Value; unparsable text shows the current value again.</summary>
        Private Sub _Commit()
            Dim _Txt As String = _TB.Text.Trim
            Dim _New As Decimal
            Dim _Ok As Boolean
            If _InputType = EnumInputType.TIME Then
                Dim _H, _M As Integer
                If _Txt.Contains(":") Then
                    Dim _Parts() As String = _Txt.Split(":"c)
                    _Ok = _Parts.Length = 2 AndAlso Integer.TryParse(_Parts(0), _H) AndAlso Integer.TryParse(_Parts(1), _M)
                Else
                    Dim _N As Integer
                    _Ok = Integer.TryParse(_Txt, _N)
                    _H = _N \ 100
                    _M = _N Mod 100
                End If
                _Ok = _Ok AndAlso _H >= 0 AndAlso _M >= 0 AndAlso _M < 60
                _New = _H + CDec(_M) / 60D
            Else
                _Ok = Decimal.TryParse(_Txt, _New)
            End If
            If _Ok Then Me.Value = _New
            _ShowValue()
        End Sub

        Private Sub _TB_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles _TB.LostFocus
            _Commit()
        End Sub

        Private Sub _TB_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles _TB.KeyDown
            If e.KeyCode = Keys.Enter Then
                _Commit()
                e.SuppressKeyPress = True
            End If
        End Sub

        Private Sub _BAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _BAdd.Click
            Me.Value = _Value + Increment
        End Sub

        Private Sub _BSub_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _BSub.Click
            Me.Value = _Value - Increment
        End Sub

    End Class

End Namespace
