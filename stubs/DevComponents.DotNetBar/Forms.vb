' Stand-in for DevComponents DotNetBar: forms, built on WinForms controls.

Namespace DevComponents.DotNetBar

    ''' <summary>A form whose TitleText is shown as its caption.</summary>
    Public Class Office2007Form
        Inherits Form
        Private _titleText As String
        Public Property TitleText As String
            Get
                Return _titleText
            End Get
            Set(value As String)
                _titleText = value : Text = value
            End Set
        End Property
        Public Property TopLeftCornerSize As Integer
        Public Property TopRightCornerSize As Integer
        Public Property BottomLeftCornerSize As Integer
        Public Property BottomRightCornerSize As Integer
        Public Property CaptionFont As Font
        Public Property CaptionAntiAlias As Boolean
        Public Property EnableGlass As Boolean
        Public Property RenderFormIcon As Boolean
        Public Sub Redraw()
            Invalidate(True)
        End Sub
    End Class

    Public Class Office2007RibbonForm
        Inherits Form
    End Class

End Namespace
