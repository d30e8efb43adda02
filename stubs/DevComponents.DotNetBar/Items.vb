' Stand-in for DevComponents DotNetBar: items (buttons, labels, check boxes, sliders, containers, tabs), built on WinForms controls.

Namespace DevComponents.DotNetBar

    ''' <summary>A button item; its SubItems open as a drop-down menu (PopupOpen first).</summary>
    Public Class ButtonItem
        Inherits BaseItem
        Public Event PopupOpen As DotNetBarPopupEventHandler
        Public Sub New()
        End Sub
        Public Sub New(name As String)
            Me.Name = name
        End Sub
        Public Sub New(name As String, text As String)
            MyBase.New(name, text)
        End Sub
        Public Property AutoExpandOnClick As Boolean
        Public Property ButtonStyle As eButtonStyle
        Public Property ColorTable As eButtonColor
        Public Property PopupFont As Font
        Public Property PopupSide As ePopupSide
        Public Property Shape As ShapeDescriptor
        Public Property SplitButton As Boolean
        Public Property Image As Image

        ''' <summary>Raises PopupOpen; False when a handler cancelled.</summary>
        Friend Function RaisePopupOpen() As Boolean
            Dim e As New PopupOpenEventArgs()
            RaiseEvent PopupOpen(Me, e)
            Return Not e.Cancel
        End Function

        Friend Overrides Sub OnPopupOpening(v As ToolStripDropDownItem)
            RaisePopupOpen()
            MyBase.OnPopupOpening(v)
        End Sub

        Friend Overrides Function CreateView(inMenu As Boolean) As ToolStripItem
            If inMenu OrElse Not SplitButton OrElse SubItems.Count = 0 Then
                Return MyBase.CreateView(inMenu)
            End If
            Dim s As New ToolStripSplitButton()
            ItemStripHost.FillMenu(s.DropDownItems, SubItems)
            AddHandler s.DropDownOpening, Sub() OnPopupOpening(s)
            AddHandler s.ButtonClick, Sub() RaiseClick()
            Return s
        End Function

        Friend Overrides Sub SyncViews()
            MyBase.SyncViews()
            For Each v In Views
                v.Image = Image
            Next
        End Sub

        ''' <summary>Shows the SubItems as a menu at a screen point.</summary>
        Public Sub Popup(screenPoint As Point)
            If RaisePopupOpen() Then ItemStripHost.ShowMenu(Me, screenPoint)
        End Sub
    End Class

    Public Class LabelItem
        Inherits BaseItem
        Public Property PaddingLeft As Integer
        Public Property PaddingRight As Integer
        Public Property SingleLineColor As Color
        Public Property TextAlignment As StringAlignment
        Friend Overrides Function CreateView(inMenu As Boolean) As ToolStripItem
            Dim v As New ToolStripLabel()
            AddHandler v.Click, Sub() RaiseClick()
            Return v
        End Function
        Friend Overrides Sub SyncViews()
            MyBase.SyncViews()
            For Each v In Views
                If Not ForeColor.IsEmpty Then v.ForeColor = ForeColor
            Next
        End Sub
    End Class

    ''' <summary>A check box item; a click toggles it (a radio style item checks itself and clears its siblings).</summary>
    Public Class CheckBoxItem
        Inherits BaseItem
        Public Shadows Event CheckedChanged As CheckBoxChangeEventHandler
        Public Property CheckBoxPosition As eCheckBoxPosition
        Public Property CheckBoxStyle As eCheckBoxStyle
        Public Property CheckState As CheckState
            Get
                Return If(Checked, CheckState.Checked, CheckState.Unchecked)
            End Get
            Set(value As CheckState)
                Checked = value <> CheckState.Unchecked
            End Set
        End Property
        Protected Overrides Sub OnClick()
            If CheckBoxStyle = eCheckBoxStyle.RadioButton Then Checked = True Else Checked = Not Checked
            MyBase.OnClick()
        End Sub
        Protected Overrides Sub OnCheckedChanged()
            If Checked AndAlso CheckBoxStyle = eCheckBoxStyle.RadioButton AndAlso Parent IsNot Nothing Then
                For Each s In Parent.SubItems.OfType(Of CheckBoxItem)()
                    If s IsNot Me AndAlso s.CheckBoxStyle = eCheckBoxStyle.RadioButton Then s.Checked = False
                Next
            End If
            RaiseEvent CheckedChanged(Me, New CheckBoxChangeEventArgs())
        End Sub
    End Class

    ''' <summary>A combo box item: a ToolStripComboBox on screen.</summary>
    Public Class ComboBoxItem
        Inherits BaseItem
        Public Event SelectedIndexChanged As EventHandler
        Private _index As Integer = -1
        Public ReadOnly Property Items As New List(Of Object)
        Public Property SelectedIndex As Integer
            Get
                Return _index
            End Get
            Set(value As Integer)
                If _index = value Then Return
                _index = value
                For Each v In Views.OfType(Of ToolStripComboBox)()
                    If v.SelectedIndex <> value Then v.SelectedIndex = value
                Next
                RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
            End Set
        End Property
        Public Property SelectedItem As Object
            Get
                Return If(_index >= 0 AndAlso _index < Items.Count, Items(_index), Nothing)
            End Get
            Set(value As Object)
                SelectedIndex = Items.IndexOf(value)
            End Set
        End Property
        Friend Overrides Function CreateView(inMenu As Boolean) As ToolStripItem
            Dim v As New ToolStripComboBox() With {.DropDownStyle = ComboBoxStyle.DropDownList}
            v.Items.AddRange(Items.ToArray())
            If _index < Items.Count Then v.SelectedIndex = _index
            AddHandler v.SelectedIndexChanged, Sub() SelectedIndex = v.SelectedIndex
            Return v
        End Function
        Friend Overrides Sub SyncViews()
            For Each v In Views
                v.Enabled = Enabled : v.Visible = Visible
            Next
        End Sub
    End Class

    ''' <summary>A slider item: a TrackBar on screen.</summary>
    Public Class SliderItem
        Inherits BaseItem
        Public Event ValueChanged As EventHandler
        Private _value, _min As Integer
        Private _max As Integer = 100
        Public Property Width As Integer = 136
        Public Property LabelPosition As eSliderLabelPosition
        Public Property TrackMarker As Boolean = True
        Public Property Minimum As Integer
            Get
                Return _min
            End Get
            Set(value As Integer)
                _min = value : If _max < value Then _max = value
                If _value < value Then Me.Value = value Else SyncViews()
            End Set
        End Property
        Public Property Maximum As Integer
            Get
                Return _max
            End Get
            Set(value As Integer)
                _max = value : If _min > value Then _min = value
                If _value > value Then Me.Value = value Else SyncViews()
            End Set
        End Property
        Public Property Value As Integer
            Get
                Return _value
            End Get
            Set(value As Integer)
                value = Math.Max(_min, Math.Min(_max, value))
                If _value = value Then Return
                _value = value : SyncViews()
                RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End Set
        End Property
        Friend Overrides Function CreateView(inMenu As Boolean) As ToolStripItem
            Dim t As New TrackBar() With {.AutoSize = False, .Height = 28, .Width = Width, .TickStyle = TickStyle.None}
            AddHandler t.ValueChanged, Sub() Value = t.Value
            Return New ToolStripControlHost(t) With {.AutoSize = False, .Size = New Size(Width, 28)}
        End Function
        Friend Overrides Sub SyncViews()
            For Each v In Views.OfType(Of ToolStripControlHost)()
                Dim t = DirectCast(v.Control, TrackBar)
                t.Minimum = _min : t.Maximum = _max : t.Value = _value
                v.Enabled = Enabled : v.Visible = Visible : v.ToolTipText = Text
            Next
        End Sub
    End Class

    ''' <summary>An on/off item: a button that toggles Value.</summary>
    Public Class SwitchButtonItem
        Inherits BaseItem
        Public Event ValueChanged As EventHandler
        Private _value As Boolean
        Public Property Value As Boolean
            Get
                Return _value
            End Get
            Set(value As Boolean)
                If _value = value Then Return
                _value = value : Checked = value
                RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End Set
        End Property
        Protected Overrides Sub OnClick()
            Value = Not Value
            MyBase.OnClick()
        End Sub
    End Class

    ''' <summary>Hosts a control among items.</summary>
    Public Class ControlContainerItem
        Inherits BaseItem
        Private _control As Control
        Public Property Control As Control
            Get
                Return _control
            End Get
            Set(value As Control)
                _control = value : OnStructureChanged()
            End Set
        End Property
        Friend Overrides Function CreateView(inMenu As Boolean) As ToolStripItem
            If _control Is Nothing Then Return New ToolStripLabel()
            Return New ToolStripControlHost(_control) With {.AutoSize = False, .Size = _control.Size}
        End Function
        Friend Overrides Sub SyncViews()
            For Each v In Views
                v.Enabled = Enabled : v.Visible = Visible
            Next
        End Sub
    End Class

    ''' <summary>Groups items; a host shows its SubItems in its place.</summary>
    Public Class ItemContainer
        Inherits BaseItem
        Public Property BackgroundStyle As New ElementStyle()
        Public Property TitleStyle As New ElementStyle()
        Public Property LayoutOrientation As eOrientation
        Public Property MultiLine As Boolean
        Public Property MinimumSize As Size
    End Class

    Public Class GalleryContainer
        Inherits ItemContainer
        Public Property EnableGalleryPopup As Boolean
        Public Property PopupUsesStandardScrollbars As Boolean
    End Class

    ''' <summary>A ribbon tab: checking it shows its Panel in the RibbonControl and hides the others.</summary>
    Public Class RibbonTabItem
        Inherits BaseItem
        Public Property Panel As RibbonPanel
        Protected Overrides Sub OnClick()
            Checked = True
            MyBase.OnClick()
        End Sub
        Protected Overrides Sub OnCheckedChanged()
            If Checked AndAlso Parent IsNot Nothing Then
                For Each t In Parent.SubItems.OfType(Of RibbonTabItem)()
                    If t IsNot Me Then t.Checked = False
                Next
            End If
            UpdatePanels()
        End Sub
        Friend Overrides Sub SyncViews()
            MyBase.SyncViews()
            UpdatePanels()
        End Sub
        Private Sub UpdatePanels()
            Dim r = TryCast(ContainerControl, RibbonControl)
            If r IsNot Nothing Then r.UpdatePanels()
        End Sub
    End Class

    Public Class RadialMenuItem
        Inherits ButtonItem
        Public Property BackColor As Color
        Public Property CircularBackColor As Color
        Public Property CircularBorderColor As Color
        Public Property CircularForeColor As Color
        Public Property CircularMenuDiameter As Integer
    End Class

    ''' <summary>The application button of a ribbon: its SubItems are the application menu.</summary>
    Public Class Office2007StartButton
        Inherits ButtonItem
    End Class

    Public Class QatCustomizeItem
        Inherits BaseItem
        Friend Overrides Function CreateView(inMenu As Boolean) As ToolStripItem
            Return New ToolStripSeparator()
        End Function
    End Class

    Public Class TabItem
        Inherits BaseItem
    End Class

    Public Class SuperTabItem
        Inherits BaseItem
    End Class

    ''' <summary>Shape of a button's corners (styling only).</summary>
    Public MustInherit Class ShapeDescriptor
    End Class

    Public Class RoundRectangleShapeDescriptor
        Inherits ShapeDescriptor
        Public Sub New()
        End Sub
        Public Sub New(cornerSize As Integer)
            TopLeft = cornerSize : TopRight = cornerSize : BottomLeft = cornerSize : BottomRight = cornerSize
        End Sub
        Public Sub New(topLeft As Integer, topRight As Integer, bottomLeft As Integer, bottomRight As Integer)
            Me.TopLeft = topLeft : Me.TopRight = topRight : Me.BottomLeft = bottomLeft : Me.BottomRight = bottomRight
        End Sub
        Public Property TopLeft As Integer
        Public Property TopRight As Integer
        Public Property BottomLeft As Integer
        Public Property BottomRight As Integer
    End Class

    ''' <summary>The minimum and maximum of a RangeSlider.</summary>
    Public Structure RangeValue
        Public Sub New(min As Integer, max As Integer)
            Me.Min = min : Me.Max = max
        End Sub
        Public Property Min As Integer
        Public Property Max As Integer
    End Structure

End Namespace
