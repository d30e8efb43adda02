' Stand-in for DevComponents DotNetBar: item model, commands and event arguments, built on WinForms controls.
Imports System.ComponentModel
Imports System.Collections.ObjectModel

Namespace DevComponents.DotNetBar

    Public Interface ICommandSource
        Property Command As Command
        Property CommandParameter As Object
    End Interface

    ''' <summary>Runs its Executed handlers; the item or control that ran it is the sender.</summary>
    Public Class Command
        Inherits Component
        Public Event Executed As EventHandler
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public Property Name As String
        Public Property Text As String
        Public Property Enabled As Boolean = True
        Public Sub Execute()
            Execute(Me)
        End Sub
        Public Sub Execute(source As Object)
            RaiseEvent Executed(source, EventArgs.Empty)
        End Sub
    End Class

    Public Class CheckBoxChangeEventArgs
        Inherits EventArgs
    End Class

    Public Class ExpandedChangeEventArgs
        Inherits EventArgs
    End Class

    Public Class PopupOpenEventArgs
        Inherits EventArgs
        Public Property Cancel As Boolean
    End Class

    Public Delegate Sub CheckBoxChangeEventHandler(sender As Object, e As CheckBoxChangeEventArgs)
    Public Delegate Sub ExpandChangeEventHandler(sender As Object, e As ExpandedChangeEventArgs)
    Public Delegate Sub DotNetBarPopupEventHandler(sender As Object, e As PopupOpenEventArgs)

    ''' <summary>The items of an item or a host; tells its owner when it changes.</summary>
    Public Class SubItemsCollection
        Inherits Collection(Of BaseItem)
        Private ReadOnly _owner As BaseItem
        Public Sub New(owner As BaseItem)
            _owner = owner
        End Sub
        Private _suspended As Boolean
        Public Sub AddRange(items As BaseItem())
            _suspended = True
            Try
                For Each i In items : Add(i) : Next
            Finally
                _suspended = False
            End Try
            OnChanged()
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As BaseItem)
            MyBase.InsertItem(index, item) : item.Parent = _owner : OnChanged()
        End Sub
        Protected Overrides Sub SetItem(index As Integer, item As BaseItem)
            MyBase.SetItem(index, item) : item.Parent = _owner : OnChanged()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index) : OnChanged()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems() : OnChanged()
        End Sub
        Private Sub OnChanged()
            If _suspended Then Return
            If _owner IsNot Nothing Then _owner.OnStructureChanged()
        End Sub
    End Class

    ''' <summary>
    ''' An item: a component shown by its host as a ToolStrip button or menu entry (a "view").
    ''' A click on a view calls RaiseClick, which raises Click and runs the item's Command.
    ''' </summary>
    Public Class BaseItem
        Inherits Component
        Implements ICommandSource

        Public Event Click As EventHandler
        Public Event EnabledChanged As EventHandler
        Friend ReadOnly Views As New List(Of ToolStripItem)
        Friend Host As ItemStripHost
        Private _text As String = ""
        Private _enabled As Boolean = True
        Private _visible As Boolean = True
        Private _checked As Boolean
        Private _subItems As SubItemsCollection

        Public Sub New()
        End Sub
        Public Sub New(name As String, text As String)
            Me.Name = name : _text = text
        End Sub

        Public Property Name As String
        Public Property Tag As Object
        Public Property GlobalItem As Boolean
        Public Property BeginGroup As Boolean
        Public Property Symbol As String
        Public Property SymbolSize As Single
        Public Property SymbolColor As Color
        Public Property ForeColor As Color
        Public Property HotForeColor As Color
        Public Property AutoCollapseOnClick As Boolean = True
        Public Property ItemAlignment As eItemAlignment
        Public Property Style As eDotNetBarStyle
        Public Property Command As Command Implements ICommandSource.Command
        Public Property CommandParameter As Object Implements ICommandSource.CommandParameter
        Public Property Parent As BaseItem

        Public ReadOnly Property SubItems As SubItemsCollection
            Get
                If _subItems Is Nothing Then _subItems = New SubItemsCollection(Me)
                Return _subItems
            End Get
        End Property

        Public Overridable Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = If(value, "") : SyncViews()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                If _enabled = value Then Return
                _enabled = value : SyncViews()
                RaiseEvent EnabledChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                If _visible = value Then Return
                _visible = value : SyncViews()
            End Set
        End Property

        Public Property Checked As Boolean
            Get
                Return _checked
            End Get
            Set(value As Boolean)
                If _checked = value Then Return
                _checked = value : SyncViews() : OnCheckedChanged()
            End Set
        End Property

        Protected Overridable Sub OnCheckedChanged()
        End Sub

        Friend ReadOnly Property ContainerControl As Control
            Get
                Dim i As BaseItem = Me
                While i.Parent IsNot Nothing : i = i.Parent : End While
                Return i.Host
            End Get
        End Property

        ''' <summary>Raises Click and runs the Command, as a click on screen does.</summary>
        Public Overridable Sub RaiseClick()
            OnClick()
        End Sub

        Protected Overridable Sub OnClick()
            RaiseEvent Click(Me, EventArgs.Empty)
            If Command IsNot Nothing Then Command.Execute(Me)
            Dim h = TryCast(ContainerControl, ItemStripHost)
            If h IsNot Nothing Then h.OnItemClick(Me)
        End Sub

        Public Sub Refresh()
            SyncViews()
        End Sub

        ''' <summary>The item's text, as callers read it from ToString.</summary>
        Public Overrides Function ToString() As String
            Return _text
        End Function

        ''' <summary>Items below changed: the host at the top builds its strip again.</summary>
        Friend Sub OnStructureChanged()
            Dim i As BaseItem = Me
            While i.Parent IsNot Nothing : i = i.Parent : End While
            If i.Host IsNot Nothing Then i.Host.Rebuild()
            For Each v In Views.ToArray()
                Dim dd = TryCast(v, ToolStripDropDownItem)
                If dd IsNot Nothing Then ItemStripHost.FillMenu(dd.DropDownItems, SubItems)
            Next
        End Sub

        Friend Overridable Sub SyncViews()
            For Each v In Views
                v.Text = _text
                v.Enabled = _enabled
                v.Visible = _visible
                Dim b = TryCast(v, ToolStripButton)
                If b IsNot Nothing Then b.Checked = _checked
                Dim m = TryCast(v, ToolStripMenuItem)
                If m IsNot Nothing Then m.Checked = _checked
            Next
        End Sub

        ''' <summary>A view of this item for a strip (inMenu False) or a drop-down menu (inMenu True).</summary>
        Friend Overridable Function CreateView(inMenu As Boolean) As ToolStripItem
            Dim v As ToolStripItem
            If inMenu Then
                Dim m As New ToolStripMenuItem()
                ItemStripHost.FillMenu(m.DropDownItems, SubItems)
                AddHandler m.DropDownOpening, Sub() OnPopupOpening(m)
                v = m
            ElseIf SubItems.Count > 0 Then
                Dim d As New ToolStripDropDownButton()
                ItemStripHost.FillMenu(d.DropDownItems, SubItems)
                AddHandler d.DropDownOpening, Sub() OnPopupOpening(d)
                v = d
            Else
                v = New ToolStripButton()
            End If
            AddHandler v.Click, Sub()
                                    If TypeOf v Is ToolStripDropDownButton Then Return
                                    If TypeOf v Is ToolStripMenuItem AndAlso DirectCast(v, ToolStripMenuItem).HasDropDownItems Then Return
                                    RaiseClick()
                                End Sub
            Return v
        End Function

        Friend Overridable Sub OnPopupOpening(v As ToolStripDropDownItem)
            ItemStripHost.FillMenu(v.DropDownItems, SubItems)
        End Sub

        Friend Function NewView(inMenu As Boolean) As ToolStripItem
            Dim v = CreateView(inMenu)
            v.Tag = Me
            Views.Add(v)
            SyncViews()
            Return v
        End Function
    End Class

    ''' <summary>Shows items as a ToolStrip (buttons and drop-down menus); rebuilt when the items change.</summary>
    Public Class ItemStripHost
        Inherits Control
        Implements ISupportInitialize
        Protected ReadOnly Strip As New ToolStrip()
        Private ReadOnly _root As New BaseItem()

        Public Sub New()
            _root.Host = Me
            Strip.Dock = DockStyle.Fill
            Strip.GripStyle = ToolStripGripStyle.Hidden
            Strip.CanOverflow = True
            Controls.Add(Strip)
        End Sub

        Public ReadOnly Property Items As SubItemsCollection
            Get
                Return _root.SubItems
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>Called after an item below this host was clicked.</summary>
        Friend Overridable Sub OnItemClick(item As BaseItem)
        End Sub

        Private _rebuildPending As Boolean

        ''' <summary>Builds the strip again once the current message is handled (or when the handle is made).</summary>
        Friend Sub Rebuild()
            If _rebuildPending Then Return
            _rebuildPending = True
            If IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf RebuildNow))
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            If _rebuildPending Then RebuildNow()
        End Sub

        Private Sub RebuildNow()
            If Not _rebuildPending Then Return
            _rebuildPending = False
            Strip.SuspendLayout()
            Detach(Strip.Items)
            AddItems(Strip.Items, Items)
            Strip.ResumeLayout()
        End Sub

        ''' <summary>Empties a strip; its views no longer follow their items.</summary>
        Friend Shared Sub Detach(target As ToolStripItemCollection)
            For Each v In target.Cast(Of ToolStripItem)().ToArray()
                Dim i = TryCast(v.Tag, BaseItem)
                If i IsNot Nothing Then i.Views.Remove(v)
                Dim dd = TryCast(v, ToolStripDropDownItem)
                If dd IsNot Nothing Then Detach(dd.DropDownItems)
            Next
            target.Clear()
        End Sub

        Friend Shared Sub AddItems(target As ToolStripItemCollection, items As IEnumerable(Of BaseItem))
            For Each i In items
                If i.BeginGroup AndAlso target.Count > 0 Then target.Add(New ToolStripSeparator())
                If TypeOf i Is ItemContainer Then
                    AddItems(target, i.SubItems)
                Else
                    target.Add(i.NewView(False))
                End If
            Next
        End Sub

        Friend Shared Sub FillMenu(target As ToolStripItemCollection, items As IEnumerable(Of BaseItem))
            Detach(target)
            For Each i In items
                If i.BeginGroup AndAlso target.Count > 0 Then target.Add(New ToolStripSeparator())
                If TypeOf i Is ItemContainer Then
                    FillMenu2(target, i.SubItems)
                Else
                    target.Add(i.NewView(True))
                End If
            Next
        End Sub

        Private Shared Sub FillMenu2(target As ToolStripItemCollection, items As IEnumerable(Of BaseItem))
            For Each i In items
                If TypeOf i Is ItemContainer Then FillMenu2(target, i.SubItems) Else target.Add(i.NewView(True))
            Next
        End Sub

        ''' <summary>Shows the given items as a context menu at a screen point.</summary>
        Friend Shared Sub ShowMenu(owner As BaseItem, screenPoint As Point)
            Dim menu As New ContextMenuStrip()
            FillMenu(menu.Items, owner.SubItems)
            AddHandler menu.Closed, Sub() menu.BeginInvoke(New MethodInvoker(AddressOf menu.Dispose))
            menu.Show(screenPoint)
        End Sub
    End Class

End Namespace
