Imports System.IO, ceTe.DynamicPDF, System.Math

Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Dodatkowe_GeneratorPaskow
    Inherits DevComponents.DotNetBar.Office2007Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' ReadOnly fields without an initializer can only be assigned in a constructor; anything not
    ''' set there stays Nothing for the life of the form.
    ''' </summary>
    Private ReadOnly ObiektXml As System.Xml.XmlDocument

#Region "PASKI CMYKRGB PANTONE / PURE"

    Private ReadOnly Kolor_Ramki_Spot As SpotColorInk()

#End Region

    ' UTWORZONE NA POTRZEBY GENEROWANIA SEKWENCJI PASKÓW GRAFICZNYCH NIESTANDARDOWYCH

    Private ContentAreaElement As ceTe.DynamicPDF.PageElements.ContentArea
    Private ScaleFactor As Single
    Private FirstPage As Page
    Private SecondPage As Page

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose; on the finalizer path
        ' (disposing False) they are left alone, and a form with no components skips this step.
        If disposing AndAlso _components IsNot Nothing Then
            _components.Dispose()
        End If
        ' Runs on every path so the base form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
End Namespace
