' Stand-in for DevComponents DotNetBar: panels and progress indicators, built on WinForms controls.

Namespace DevComponents.DotNetBar

    ''' <summary>A panel that paints its Text.</summary>
    Public Class PanelEx
        Inherits Panel
        Public Property CanvasColor As Color
        Public Property ColorSchemeStyle As eDotNetBarStyle
        Public Property DisabledBackColor As Color
        Public Property Style As New ItemStyle()

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            Invalidate()
            MyBase.OnTextChanged(e)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If String.IsNullOrEmpty(Text) Then Return
            Dim flags = TextFormatFlags.VerticalCenter Or TextFormatFlags.WordBreak Or
                If(Style.Alignment = StringAlignment.Center, TextFormatFlags.HorizontalCenter, If(Style.Alignment = StringAlignment.Far, TextFormatFlags.Right, TextFormatFlags.Left))
            TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, ForeColor, flags)
        End Sub
    End Class

    ''' <summary>
    ''' A panel with a title bar showing TitleText; a click on the title bar expands or collapses it
    ''' (to the title bar's height, or its width for CollapseDirection RightToLeft).
    ''' </summary>
    Public Class ExpandablePanel
        Inherits Panel
        Public Event ExpandedChanged As ExpandChangeEventHandler
        Private Const TitleHeight As Integer = 26
        Private ReadOnly _title As New Button() With {.Dock = DockStyle.Top, .Height = TitleHeight, .FlatStyle = FlatStyle.Flat, .TextAlign = ContentAlignment.MiddleLeft, .TabStop = False}
        Private _expanded As Boolean = True
        Private _saved As Size

        Public Sub New()
            Controls.Add(_title)
            AddHandler _title.Click, Sub()
                                         If ExpandOnTitleClick Then Expanded = Not _expanded
                                         OnClick(EventArgs.Empty)
                                     End Sub
        End Sub

        Public Property CanvasColor As Color
        Public Property CollapseDirection As eCollapseDirection
        Public Property ColorSchemeStyle As eDotNetBarStyle
        Public Property DisabledBackColor As Color
        Public Property ExpandedBounds As Rectangle
        Public Property ExpandOnTitleClick As Boolean = True
        Public Property HideControlsWhenCollapsed As Boolean
        Public Property ShowFocusRectangle As Boolean
        Public Property Style As New ItemStyle()
        Public Property TitleStyle As New ItemStyle()

        Public Property TitleText As String
            Get
                Return _title.Text
            End Get
            Set(value As String)
                _title.Text = If(_expanded, "▾ ", "▸ ") & value
                _title.Tag = value
            End Set
        End Property

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If e.Control IsNot _title Then _title.SendToBack()
        End Sub

        Public Property Expanded As Boolean
            Get
                Return _expanded
            End Get
            Set(value As Boolean)
                If _expanded = value Then Return
                _expanded = value
                If Not value Then
                    _saved = Size
                    If CollapseDirection = eCollapseDirection.RightToLeft Then Width = TitleHeight Else Height = TitleHeight
                Else
                    Dim s = If(_saved.IsEmpty, ExpandedBounds.Size, _saved)
                    If Not s.IsEmpty Then Size = s
                End If
                If HideControlsWhenCollapsed Then
                    For Each c As Control In Controls
                        If c IsNot _title Then c.Visible = value
                    Next
                End If
                TitleText = CStr(_title.Tag)
                RaiseEvent ExpandedChanged(Me, New ExpandedChangeEventArgs())
            End Set
        End Property
    End Class

    ''' <summary>A page of a NavigationPane, shown when its ParentItem is clicked.</summary>
    Public Class NavigationPanePanel
        Inherits PanelEx
        Public Property ParentItem As ButtonItem
    End Class

    ''' <summary>A title, a column of buttons (Items) and the panel of the clicked button.</summary>
    Public Class NavigationPane
        Inherits ItemStripHost
        Public ReadOnly Property TitlePanel As New PanelEx() With {.Dock = DockStyle.Top, .Height = 24}
        Public Sub New()
            Strip.Dock = DockStyle.Left
            Strip.LayoutStyle = ToolStripLayoutStyle.VerticalStackWithOverflow
            Controls.Add(TitlePanel)
        End Sub
        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If TypeOf e.Control Is NavigationPanePanel Then e.Control.Dock = DockStyle.Fill : e.Control.BringToFront()
        End Sub
        Friend Overrides Sub OnItemClick(item As BaseItem)
            For Each p In Controls.OfType(Of NavigationPanePanel)()
                If p.ParentItem Is item Then p.Visible = True : p.BringToFront() : TitlePanel.Text = item.Text Else p.Visible = False
            Next
        End Sub
        Public Sub RecalcLayout()
            PerformLayout()
        End Sub
    End Class

    Public Class SuperTabControl
        Inherits ItemStripHost
    End Class

    Public Class SuperTabControlPanel
        Inherits Panel
    End Class

End Namespace

Namespace DevComponents.DotNetBar.Controls

    ''' <summary>A group box with the suite's style properties.</summary>
    Public Class GroupPanel
        Inherits GroupBox
        Public Property CanvasColor As Color
        Public Property ColorSchemeStyle As eDotNetBarStyle
        Public Property DisabledBackColor As Color
        Public Property DrawTitleBox As Boolean
        Public Property Style As New ElementStyle()
        Public Property StyleMouseDown As New ElementStyle()
        Public Property StyleMouseOver As New ElementStyle()
    End Class

    ''' <summary>The range both progress controls keep; a change repaints the control.</summary>
    Public MustInherit Class ProgressRangeControl
        Inherits Control
        Protected _value, _min As Integer
        Protected _max As Integer = 100

        Public Property Minimum As Integer
            Get
                Return _min
            End Get
            Set(value As Integer)
                _min = value : Invalidate()
            End Set
        End Property

        Public Property Maximum As Integer
            Get
                Return _max
            End Get
            Set(value As Integer)
                _max = value : Invalidate()
            End Set
        End Property
    End Class

    ''' <summary>A progress bar that paints its Text over the bar when TextVisible.</summary>
    Public Class ProgressBarX
        Inherits ProgressRangeControl
        Private _textVisible As Boolean

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            Size = New Size(100, 23)
        End Sub

        Public Property BackgroundStyle As New ElementStyle()
        Public Property ChunkColor As Color = SystemColors.Highlight
        Public Property ChunkColor2 As Color
        Public Property ChunkGradientAngle As Integer
        Public Property Style As eDotNetBarStyle

        Public Property TextVisible As Boolean
            Get
                Return _textVisible
            End Get
            Set(value As Boolean)
                _textVisible = value : Invalidate()
            End Set
        End Property

        Public Property Value As Integer
            Get
                Return _value
            End Get
            Set(value As Integer)
                _value = Math.Max(_min, Math.Min(_max, value)) : Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            Invalidate()
            MyBase.OnTextChanged(e)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            e.Graphics.Clear(If(BackgroundStyle.BackColor.IsEmpty, SystemColors.Control, BackgroundStyle.BackColor))
            If _max > _min Then
                Dim w = CInt(CLng(Width - 2) * (_value - _min) \ (_max - _min))
                Using b As New SolidBrush(If(ChunkColor.IsEmpty, SystemColors.Highlight, ChunkColor))
                    e.Graphics.FillRectangle(b, 1, 1, w, Height - 2)
                End Using
            End If
            ControlPaint.DrawBorder(e.Graphics, ClientRectangle, SystemColors.ControlDark, ButtonBorderStyle.Solid)
            If _textVisible Then
                TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, If(BackgroundStyle.TextColor.IsEmpty, ForeColor, BackgroundStyle.TextColor),
                                      TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            End If
            MyBase.OnPaint(e)
        End Sub
    End Class

    ''' <summary>A round progress indicator: an arc for Value of Maximum, with the value as text.</summary>
    Public Class CircularProgress
        Inherits ProgressRangeControl
        Public Event ValueChanged As EventHandler
        Private _running As Boolean

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
            Size = New Size(48, 48)
        End Sub

        Public Property BackgroundStyle As New ElementStyle()
        Public Property PieBorderDark As Color
        Public Property PieBorderLight As Color
        Public Property SpokeBorderDark As Color
        Public Property SpokeBorderLight As Color
        Public Property ProgressBarType As eCircularProgressType
        Public Property ProgressColor As Color = SystemColors.Highlight
        Public Property ProgressTextColor As Color
        Public Property ProgressTextFormat As String = "{0}%"
        Public Property ProgressTextVisible As Boolean
        Public Property Style As eDotNetBarStyle

        Public Property IsRunning As Boolean
            Get
                Return _running
            End Get
            Set(value As Boolean)
                _running = value : Invalidate()
            End Set
        End Property

        Public Property Value As Integer
            Get
                Return _value
            End Get
            Set(value As Integer)
                value = Math.Max(_min, Math.Min(_max, value))
                If _value = value Then Return
                _value = value : Invalidate()
                RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim d = Math.Min(Width, Height) - 6
            If d <= 0 Then Return
            Dim r As New Rectangle((Width - d) \ 2, (Height - d) \ 2, d, d)
            e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Dim sweep = If(_max > _min, 360.0F * (_value - _min) / (_max - _min), 0.0F)
            Using back As New Pen(SystemColors.ControlLight, 4), fore As New Pen(If(ProgressColor.IsEmpty, SystemColors.Highlight, ProgressColor), 4)
                e.Graphics.DrawEllipse(back, r)
                If sweep > 0 Then e.Graphics.DrawArc(fore, r, -90, sweep)
            End Using
            If ProgressTextVisible Then
                Dim t As String
                Try
                    t = String.Format(If(ProgressTextFormat, "{0}"), _value)
                Catch ex As FormatException
                    t = _value.ToString()
                End Try
                TextRenderer.DrawText(e.Graphics, t, Font, ClientRectangle, If(ProgressTextColor.IsEmpty, ForeColor, ProgressTextColor),
                                      TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            End If
        End Sub
    End Class

    Public Class DataGridViewX
        Inherits DataGridView
    End Class

End Namespace
