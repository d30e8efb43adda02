' Stand-in for DevComponents DotNetBar: input controls (check boxes, switches, sliders, text and combo boxes, number boxes), built on WinForms controls.

Namespace DevComponents.DotNetBar.Controls

    ''' <summary>A check box; with CheckBoxStyle RadioButton it is a radio button that clears its siblings.</summary>
    Public Class CheckBoxX
        Inherits CheckBox
        Public Shadows Event CheckedChanged As CheckBoxChangeEventHandler
        Private _boxStyle As eCheckBoxStyle
        Public Property BackgroundStyle As New ElementStyle()
        Public Property CheckBoxImageChecked As Image
        Public Property CheckBoxImageUnChecked As Image
        Public Property CheckBoxPosition As eCheckBoxPosition
        Public Property CheckValue As Object
        Public Property FocusCuesEnabled As Boolean
        Public Property Style As eDotNetBarStyle

        Public Property CheckBoxStyle As eCheckBoxStyle
            Get
                Return _boxStyle
            End Get
            Set(value As eCheckBoxStyle)
                _boxStyle = value : AutoCheck = value <> eCheckBoxStyle.RadioButton : Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnClick(e As EventArgs)
            If _boxStyle = eCheckBoxStyle.RadioButton Then Checked = True
            MyBase.OnClick(e)
        End Sub

        Protected Overrides Sub OnCheckedChanged(e As EventArgs)
            If Checked AndAlso _boxStyle = eCheckBoxStyle.RadioButton AndAlso Parent IsNot Nothing Then
                For Each c In Parent.Controls.OfType(Of CheckBoxX)()
                    If c IsNot Me AndAlso c.CheckBoxStyle = eCheckBoxStyle.RadioButton Then c.Checked = False
                Next
            End If
            MyBase.OnCheckedChanged(e)
            RaiseEvent CheckedChanged(Me, New CheckBoxChangeEventArgs())
        End Sub

        Protected Overrides Sub OnPaint(pevent As PaintEventArgs)
            If _boxStyle <> eCheckBoxStyle.RadioButton Then MyBase.OnPaint(pevent) : Return
            pevent.Graphics.Clear(BackColor)
            Dim st = If(Checked, If(Enabled, VisualStyles.RadioButtonState.CheckedNormal, VisualStyles.RadioButtonState.CheckedDisabled),
                                 If(Enabled, VisualStyles.RadioButtonState.UncheckedNormal, VisualStyles.RadioButtonState.UncheckedDisabled))
            Dim glyph = RadioButtonRenderer.GetGlyphSize(pevent.Graphics, st)
            Dim top = (Height - glyph.Height) \ 2
            RadioButtonRenderer.DrawRadioButton(pevent.Graphics, New Point(1, top), st)
            TextRenderer.DrawText(pevent.Graphics, Text, Font, New Rectangle(glyph.Width + 4, 0, Width - glyph.Width - 4, Height),
                                  If(Enabled, ForeColor, SystemColors.GrayText), TextFormatFlags.VerticalCenter Or TextFormatFlags.WordBreak)
        End Sub
    End Class

    ''' <summary>An on/off switch: a push-down button showing OnText or OffText; a click toggles Value.</summary>
    Public Class SwitchButton
        Inherits CheckBox
        Public Event ValueChanged As EventHandler
        Private _onText As String = "ON"
        Private _offText As String = "OFF"
        Private _readOnly As Boolean

        Public Sub New()
            Appearance = Appearance.Button
            TextAlign = ContentAlignment.MiddleCenter
            UpdateText()
        End Sub

        Public Property BackgroundStyle As New ElementStyle()
        Public Property OffBackColor As Color
        Public Property OffTextColor As Color
        Public Property OnBackColor As Color
        Public Property OnTextColor As Color
        Public Property ReadOnlyMarkerColor As Color
        Public Property Style As eDotNetBarStyle
        Public Property SwitchWidth As Integer
        Public Property ValueObject As Object

        Public Property IsReadOnly As Boolean
            Get
                Return _readOnly
            End Get
            Set(value As Boolean)
                _readOnly = value : AutoCheck = Not value
            End Set
        End Property

        Public Property Value As Boolean
            Get
                Return Checked
            End Get
            Set(value As Boolean)
                Checked = value
            End Set
        End Property

        Public Property OnText As String
            Get
                Return _onText
            End Get
            Set(value As String)
                _onText = value : UpdateText()
            End Set
        End Property

        Public Property OffText As String
            Get
                Return _offText
            End Get
            Set(value As String)
                _offText = value : UpdateText()
            End Set
        End Property

        Private Sub UpdateText()
            MyBase.Text = If(Checked, _onText, _offText)
            If Checked AndAlso Not OnBackColor.IsEmpty Then MyBase.BackColor = OnBackColor
        End Sub

        Protected Overrides Sub OnCheckedChanged(e As EventArgs)
            UpdateText()
            MyBase.OnCheckedChanged(e)
            RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>A slider: a TrackBar with its Text shown beside it.</summary>
    Public Class Slider
        Inherits Control
        Public Event ValueChanged As EventHandler
        Private ReadOnly _track As New TrackBar() With {.Dock = DockStyle.Fill, .AutoSize = False, .TickStyle = TickStyle.None}
        Private ReadOnly _label As New Label() With {.Dock = DockStyle.Left, .AutoSize = True, .TextAlign = ContentAlignment.MiddleLeft}
        Private _labelPosition As eSliderLabelPosition

        Public Sub New()
            Controls.Add(_track) : Controls.Add(_label)
            AddHandler _track.ValueChanged, Sub() RaiseEvent ValueChanged(Me, EventArgs.Empty)
            Size = New Size(150, 30)
        End Sub

        Public Property BackgroundStyle As New ElementStyle()
        Public Property FocusCuesEnabled As Boolean
        Public Property Style As eDotNetBarStyle

        Public Property LabelVisible As Boolean
            Get
                Return _label.Visible
            End Get
            Set(value As Boolean)
                _label.Visible = value
            End Set
        End Property

        Public Property LabelPosition As eSliderLabelPosition
            Get
                Return _labelPosition
            End Get
            Set(value As eSliderLabelPosition)
                _labelPosition = value
                _label.Dock = If(value = eSliderLabelPosition.Top, DockStyle.Top, If(value = eSliderLabelPosition.Bottom, DockStyle.Bottom, DockStyle.Left))
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            _label.Text = Text
            MyBase.OnTextChanged(e)
        End Sub

        Public Property Minimum As Integer
            Get
                Return _track.Minimum
            End Get
            Set(value As Integer)
                _track.Minimum = value
            End Set
        End Property

        Public Property Maximum As Integer
            Get
                Return _track.Maximum
            End Get
            Set(value As Integer)
                _track.Maximum = value
            End Set
        End Property

        Public Property Value As Integer
            Get
                Return _track.Value
            End Get
            Set(value As Integer)
                _track.Value = Math.Max(_track.Minimum, Math.Min(_track.Maximum, value))
            End Set
        End Property
    End Class

    ''' <summary>A range slider: two track bars, for the minimum and the maximum of Value.</summary>
    Public Class RangeSlider
        Inherits Control
        Public Event ValueChanged As EventHandler
        Private ReadOnly _min As New TrackBar() With {.Dock = DockStyle.Left, .AutoSize = False, .TickStyle = TickStyle.None}
        Private ReadOnly _max As New TrackBar() With {.Dock = DockStyle.Fill, .AutoSize = False, .TickStyle = TickStyle.None}
        Private _busy As Boolean

        Public Sub New()
            Controls.Add(_max) : Controls.Add(_min)
            _max.Value = _max.Maximum
            AddHandler _min.ValueChanged, Sub() OnTrack(_min)
            AddHandler _max.ValueChanged, Sub() OnTrack(_max)
            Size = New Size(150, 30)
        End Sub

        ''' <summary>The two tracks (lower and upper value) share the width side by side.</summary>
        Protected Overrides Sub OnResize(e As EventArgs)
            _min.Width = Width \ 2
            MyBase.OnResize(e)
        End Sub

        Public Property BackgroundStyle As New ElementStyle()
        Public Property FocusCuesEnabled As Boolean
        Public Property MinimumAbsoluteRange As Integer
        Public Property RangeButtonSize As Size
        Public Property RangeLineHeight As Integer
        Public Property ShowRangeTooltip As Boolean
        Public Property Style As eDotNetBarStyle
        Public Property TicksStep As Integer

        Private Sub OnTrack(t As TrackBar)
            If _busy Then Return
            _busy = True
            If t Is _min AndAlso _min.Value > _max.Value Then _max.Value = _min.Value
            If t Is _max AndAlso _max.Value < _min.Value Then _min.Value = _max.Value
            _busy = False
            RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End Sub

        Public Property Minimum As Integer
            Get
                Return _min.Minimum
            End Get
            Set(value As Integer)
                _min.Minimum = value : _max.Minimum = value
            End Set
        End Property

        Public Property Maximum As Integer
            Get
                Return _min.Maximum
            End Get
            Set(value As Integer)
                _min.Maximum = value : _max.Maximum = value
            End Set
        End Property

        Public Property Value As RangeValue
            Get
                Return New RangeValue(_min.Value, _max.Value)
            End Get
            Set(value As RangeValue)
                If value.Min = _min.Value AndAlso value.Max = _max.Value Then Return
                _busy = True
                _min.Value = Math.Max(_min.Minimum, Math.Min(_min.Maximum, value.Min))
                _max.Value = Math.Max(_min.Value, Math.Min(_max.Maximum, value.Max))
                _busy = False
                RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End Set
        End Property
    End Class

    Public Class ComboBoxEx
        Inherits ComboBox
        Public Property Style As eDotNetBarStyle
    End Class

    ''' <summary>Settings of a button shown inside a text or number box.</summary>
    Public Class InputButtonSettings
        Public Property Checked As Boolean
        Public Property Text As String
        Public Property Visible As Boolean
        Public Property Shortcut As eShortcut
    End Class

    Public Class TextBoxX
        Inherits TextBox
        Public Property Border As New ElementStyle()
        Public Property ButtonCustom As New InputButtonSettings()
        Public Property ButtonCustom2 As New InputButtonSettings()
        Public Property DisabledBackColor As Color
        Public Property PreventEnterBeep As Boolean
        Public Property WatermarkText As String
    End Class

    ''' <summary>Shows a symbol (styling only).</summary>
    Public Class SymbolBox
        Inherits Control
        Public Property BackgroundStyle As New ElementStyle()
        Public Property Symbol As String
        Public Property SymbolSize As Single
    End Class

End Namespace

Namespace DevComponents.Editors

    Public Class ComboItem
        Public Sub New()
        End Sub
        Public Sub New(text As String)
            Me.Text = text
        End Sub
        Public Property Text As String = ""
        Public Property Tag As Object
        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    Public Class InputControlColors
        Public Property Highlight As Color
        Public Property HighlightText As Color
    End Class

    ''' <summary>A number box: a NumericUpDown whose Value is kept within MinValue..MaxValue.</summary>
    Public MustInherit Class NumberInput
        Inherits NumericUpDown
        Protected Sub New()
            MyBase.Minimum = Integer.MinValue : MyBase.Maximum = Integer.MaxValue
        End Sub
        Public Property BackgroundStyle As New DevComponents.DotNetBar.ElementStyle()
        Public Property ButtonFreeText As New DevComponents.DotNetBar.Controls.InputButtonSettings()
        Public Property Colors As New InputControlColors()
        Public Property ShowUpDown As Boolean = True

        Protected Function Clamp(v As Decimal) As Decimal
            Return Math.Max(MyBase.Minimum, Math.Min(MyBase.Maximum, v))
        End Function
    End Class

    Public Class IntegerInput
        Inherits NumberInput
        Public Shadows Property Value As Integer
            Get
                Return CInt(MyBase.Value)
            End Get
            Set(value As Integer)
                MyBase.Value = Clamp(value)
            End Set
        End Property
        Public Property MinValue As Integer
            Get
                Return CInt(MyBase.Minimum)
            End Get
            Set(value As Integer)
                MyBase.Minimum = value
            End Set
        End Property
        Public Property MaxValue As Integer
            Get
                Return CInt(MyBase.Maximum)
            End Get
            Set(value As Integer)
                MyBase.Maximum = value
            End Set
        End Property
    End Class

    Public Class DoubleInput
        Inherits NumberInput
        Public Sub New()
            DecimalPlaces = 2
        End Sub
        Public Property OnTextColor As Color
        Public Shadows Property Value As Double
            Get
                Return CDbl(MyBase.Value)
            End Get
            Set(value As Double)
                MyBase.Value = Clamp(CDec(value))
            End Set
        End Property
        Public Property MinValue As Double
            Get
                Return CDbl(MyBase.Minimum)
            End Get
            Set(value As Double)
                MyBase.Minimum = CDec(value)
            End Set
        End Property
        Public Property MaxValue As Double
            Get
                Return CDbl(MyBase.Maximum)
            End Get
            Set(value As Double)
                MyBase.Maximum = CDec(value)
            End Set
        End Property
    End Class

End Namespace
