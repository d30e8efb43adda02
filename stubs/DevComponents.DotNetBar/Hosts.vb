' Stand-in for DevComponents DotNetBar: item hosts (ribbon, bars, context menus, radial menus), built on WinForms controls.

Namespace DevComponents.DotNetBar

    ''' <summary>A ribbon: its Items (tabs, application button) on a strip above the RibbonPanel of the checked tab.</summary>
    Public Class RibbonControl
        Inherits ItemStripHost
        Private _title As String
        Public Sub New()
            Strip.Dock = DockStyle.Top
        End Sub
        Public Property TitleText As String
            Get
                Return _title
            End Get
            Set(value As String)
                _title = value
                Dim f = FindForm()
                If f IsNot Nothing Then f.Text = value
            End Set
        End Property
        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If TypeOf e.Control Is RibbonPanel Then e.Control.BringToFront() : UpdatePanels()
        End Sub
        ''' <summary>Shows the panel of the checked visible tab (the first visible tab when none is checked).</summary>
        Friend Sub UpdatePanels()
            Dim tabs = Items.OfType(Of RibbonTabItem)().Where(Function(t) t.Visible).ToList()
            Dim sel = If(tabs.FirstOrDefault(Function(t) t.Checked), tabs.FirstOrDefault())
            For Each p In Controls.OfType(Of RibbonPanel)()
                p.Visible = sel IsNot Nothing AndAlso sel.Panel Is p
            Next
        End Sub
        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            UpdatePanels()
        End Sub
    End Class

    Public Class RibbonPanel
        Inherits Panel
    End Class

    ''' <summary>A group of items on a ribbon panel, with its Text as a caption below.</summary>
    Public Class RibbonBar
        Inherits ItemStripHost
        Private ReadOnly _caption As New Label() With {.Dock = DockStyle.Bottom, .Height = 16, .TextAlign = ContentAlignment.MiddleCenter}
        Public Sub New()
            Controls.Add(_caption)
        End Sub
        Protected Overrides Sub OnTextChanged(e As EventArgs)
            _caption.Text = Text
            MyBase.OnTextChanged(e)
        End Sub
    End Class

    ''' <summary>A tool or status bar of items.</summary>
    Public Class Bar
        Inherits ItemStripHost
        Public Property AntiAlias As Boolean
        Public Property BarType As eBarType
        Public Property DoubleClickBehavior As eDoubleClickBarBehavior
        Public Property PaddingBottom As Integer
        Public Property PaddingLeft As Integer
        Public Property PaddingRight As Integer
        Public Property PaddingTop As Integer
        Public Property SingleLineColor As Color
        Public Property Stretch As Boolean
        Public Property Style As eDotNetBarStyle
    End Class

    ''' <summary>Holds the context menus (ButtonItems with SubItems) that SetContextMenuEx gives to controls; not shown itself.</summary>
    Public Class ContextMenuBar
        Inherits ItemStripHost
        Public Sub New()
            Visible = False
        End Sub
        Public Property AntiAlias As Boolean
        Public Property DockSide As eDockSide
        Public Property Stretch As Boolean
        Public Property Style As eDotNetBarStyle

        ''' <summary>A right click on the control opens the item's SubItems (after its PopupOpen).</summary>
        Public Sub SetContextMenuEx(control As Control, item As BaseItem)
            If item Is Nothing Then control.ContextMenuStrip = Nothing : Return
            Dim menu As New ContextMenuStrip()
            menu.Items.Add(New ToolStripSeparator())
            AddHandler menu.Opening, Sub(s, e)
                                         Dim b = TryCast(item, ButtonItem)
                                         If b IsNot Nothing AndAlso Not b.RaisePopupOpen() Then e.Cancel = True : Return
                                         FillMenu(menu.Items, item.SubItems)
                                         e.Cancel = menu.Items.Count = 0
                                     End Sub
            control.ContextMenuStrip = menu
        End Sub
    End Class

    Public Class RadialMenuColorTable
        Public Property CircularBackColor As Color
        Public Property CircularBorderColor As Color
        Public Property CircularForeColor As Color
        Public Property RadialMenuBackground As Color
        Public Property RadialMenuBorder As Color
        Public Property RadialMenuButtonBackground As Color
        Public Property RadialMenuButtonBorder As Color
        Public Property RadialMenuExpandForeground As Color
        Public Property RadialMenuInactiveBorder As Color
        Public Property RadialMenuItemForeground As Color
        Public Property RadialMenuItemMouseOverBackground As Color
        Public Property RadialMenuItemMouseOverForeground As Color
        Public Property RadialMenuMouseOverBorder As Color
    End Class

    ''' <summary>A button that opens its Items as a menu (after BeforeMenuOpen, which may cancel).</summary>
    Public Class RadialMenu
        Inherits Button
        Public Event BeforeMenuOpen As EventHandler(Of Events.CancelableEventSourceArgs)
        Private ReadOnly _menu As New ButtonItem()
        Public Property BackButtonSymbol As String
        Public Property CenterButtonDiameter As Integer
        Public Property Colors As New RadialMenuColorTable()
        Public Property MaxItemPieAngle As Integer
        Public Property MenuType As eRadialMenuType
        Public Property SubMenuEdgeWidth As Integer
        Public Property Symbol As String
        Public Property SymbolSize As Single

        Public ReadOnly Property Items As SubItemsCollection
            Get
                Return _menu.SubItems
            End Get
        End Property

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            Dim a As New Events.CancelableEventSourceArgs(Me)
            RaiseEvent BeforeMenuOpen(Me, a)
            If Not a.Cancel Then ItemStripHost.ShowMenu(_menu, PointToScreen(New Point(0, Height)))
        End Sub
    End Class

End Namespace

Namespace DevComponents.DotNetBar.Events
    Public Class CancelableEventSourceArgs
        Inherits EventArgs
        Public Sub New(source As Object)
            Me.Source = source
        End Sub
        Public ReadOnly Property Source As Object
        Public Property Cancel As Boolean
    End Class
End Namespace

Namespace DevComponents.DotNetBar.Layout
    Public Class LayoutGroup
        Inherits Component
    End Class
    Public Class LayoutSpacerItem
        Inherits Component
    End Class
End Namespace
