' Stand-in for DevComponents DotNetBar: buttons and labels, built on WinForms controls.

Namespace DevComponents.DotNetBar

    ''' <summary>
    ''' A button that can stay checked, run a Command and open its SubItems as a menu
    ''' (from the arrow part at its side, or from any click when AutoExpandOnClick).
    ''' </summary>
    Public Class ButtonX
        Inherits Button
        Implements ICommandSource

        Public Event CheckedChanged As EventHandler
        Private ReadOnly _menu As New ButtonItem()
        Private _checked As Boolean
        Private _lastMouse As Point = New Point(-1, -1)

        Public Property AntiAlias As Boolean
        Public Property AutoCheckOnClick As Boolean
        Public Property AutoExpandOnClick As Boolean
        Public Property ColorTable As eButtonColor
        Public Property Command As Command Implements ICommandSource.Command
        Public Property CommandParameter As Object Implements ICommandSource.CommandParameter
        Public Property DisabledImagesGrayScale As Boolean
        Public Property FocusCuesEnabled As Boolean
        Public Property HotTrackingStyle As eHotTrackingStyle
        Public Property ImageAlt As Image
        Public Property ImageFixedSize As Size
        Public Property ImagePosition As eImagePosition
        Public Property ImageTextSpacing As Integer
        Public Property PopupSide As ePopupSide
        Public Property Shape As ShapeDescriptor
        Public Property ShowSubItems As Boolean = True
        Public Property SplitButton As Boolean
        Public Property Style As eDotNetBarStyle
        Public Property SubItemsExpandWidth As Integer = 14
        Public Property Symbol As String
        Public Property SymbolSize As Single
        Public Property Expanded As Boolean

        Public ReadOnly Property SubItems As SubItemsCollection
            Get
                Return _menu.SubItems
            End Get
        End Property

        Public Property Checked As Boolean
            Get
                Return _checked
            End Get
            Set(value As Boolean)
                If _checked = value Then Return
                _checked = value : Invalidate()
                RaiseEvent CheckedChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Private ReadOnly Property HasMenu As Boolean
            Get
                Return ShowSubItems AndAlso SubItems.Any(Function(i) i.Visible)
            End Get
        End Property

        Protected Overrides Sub OnMouseUp(mevent As MouseEventArgs)
            _lastMouse = mevent.Location
            MyBase.OnMouseUp(mevent)
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            Dim p = _lastMouse : _lastMouse = New Point(-1, -1)
            If HasMenu AndAlso (AutoExpandOnClick OrElse p.X >= Width - SubItemsExpandWidth) Then
                ShowMenu() : Return
            End If
            If AutoCheckOnClick Then Checked = Not Checked
            MyBase.OnClick(e)
            If Command IsNot Nothing Then Command.Execute(Me)
        End Sub

        ''' <summary>Opens the SubItems as a menu at the side given by PopupSide.</summary>
        Private Sub ShowMenu()
            If Not _menu.RaisePopupOpen() Then Return
            Dim p As Point
            Select Case PopupSide
                Case ePopupSide.Top : p = New Point(0, 0)
                Case ePopupSide.Right : p = New Point(Width, 0)
                Case Else : p = New Point(0, Height)
            End Select
            ItemStripHost.ShowMenu(_menu, PointToScreen(p))
        End Sub

        Protected Overrides Sub OnPaint(pevent As PaintEventArgs)
            MyBase.OnPaint(pevent)
            If _checked Then
                Using pen As New Pen(SystemColors.Highlight, 3)
                    pevent.Graphics.DrawRectangle(pen, 1, 1, Width - 3, Height - 3)
                End Using
            End If
            If HasMenu Then
                Dim x = Width - SubItemsExpandWidth \ 2 - 3, y = Height \ 2
                pevent.Graphics.FillPolygon(If(Enabled, Brushes.Black, Brushes.Gray), {New Point(x - 3, y - 2), New Point(x + 4, y - 2), New Point(x, y + 2)})
            End If
        End Sub
    End Class

    ''' <summary>A label with the suite's styling properties.</summary>
    Public Class LabelX
        Inherits Label
        Private _align As StringAlignment
        Private _lineAlign As eStyleTextAlignment = eStyleTextAlignment.Center
        Public Property BackgroundStyle As New ElementStyle()
        Public Property SingleLineColor As Color
        Public Property PaddingLeft As Integer
        Public Property PaddingRight As Integer
        Public Property Symbol As String
        Public Property SymbolColor As Color
        Public Property SymbolSize As Single
        Public Property Style As eDotNetBarStyle
        Public Property WordWrap As Boolean

        Public Property TextAlignment As StringAlignment
            Get
                Return _align
            End Get
            Set(value As StringAlignment)
                _align = value : UpdateAlign()
            End Set
        End Property

        Public Property TextLineAlignment As eStyleTextAlignment
            Get
                Return _lineAlign
            End Get
            Set(value As eStyleTextAlignment)
                _lineAlign = value : UpdateAlign()
            End Set
        End Property

        Public Sub New()
            UpdateAlign()
        End Sub

        Private Sub UpdateAlign()
            Dim h = CInt(_align), v = CInt(_lineAlign)
            TextAlign = {{ContentAlignment.TopLeft, ContentAlignment.TopCenter, ContentAlignment.TopRight},
                               {ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight},
                               {ContentAlignment.BottomLeft, ContentAlignment.BottomCenter, ContentAlignment.BottomRight}}(v, h)
        End Sub
    End Class

End Namespace
