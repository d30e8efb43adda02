' Builds and tears down an options form that derives from the DotNetBar Office2007Form. The
' constructor creates the designer-made controls, and Dispose frees the component container before
' the base form cleans up. Three public DynamicPDF line-style fields each start as Solid.
Imports System.Resources.ResourceManager

Imports System.Drawing.Text
Imports System.Windows.Forms
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.Printing
Imports O2S.Components.PDF4NET.IO
Imports O2S.Components.PDFRender4NET.IO
Imports O2S.Components.PDF4NET.Graphics
Imports O2S.Components.PDF4NET.Graphics.Text
Imports O2S.Components.PDF4NET.Graphics.Fonts
Imports O2S.Components.PDF4NET.Forms.Actions
Imports O2S.Components.PDFRender4NET
Imports O2S.Components.PDF4NET
Imports O2S.Components.PDF4NET.Forms
Imports O2S.Components.PDF4NET.Forms.Fields
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Security

Namespace Prinera
Partial Public Class Form_Opcje
    Inherits DevComponents.DotNetBar.Office2007Form

    'Required by the Windows Form Designer

    Public BStyle As ceTe.DynamicPDF.LineStyle = ceTe.DynamicPDF.LineStyle.Solid
    ''' <summary>
    ''' Like BStyle, this field and MStyle keep Solid until other code assigns a different style.
    ''' </summary>
    Public NStyle As ceTe.DynamicPDF.LineStyle = ceTe.DynamicPDF.LineStyle.Solid
    Public MStyle As ceTe.DynamicPDF.LineStyle = ceTe.DynamicPDF.LineStyle.Solid
    Private _initialized As Boolean = False

    ''' <summary>
    ''' InitializeComponent has to run before any control on the form is touched.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is only disposed on an explicit Dispose call, not from a finalizer, and
        ' only if the container was ever created.
        If disposing AndAlso _components IsNot Nothing Then
            _components.Dispose()
        End If
        ' Base disposal runs last, after the components have been released.
        MyBase.Dispose(disposing)
    End Sub

End Class
End Namespace
