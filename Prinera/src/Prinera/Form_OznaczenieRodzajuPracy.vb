' Declares a DotNetBar Office2007 form that holds four public 37-slot arrays of ButtonX controls
' and strings, builds its controls in the constructor, and frees its component container on
' disposal.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Rendering
Imports DevComponents.Editors.DateTimeAdv
Imports DevComponents.Editors
Imports System.Windows.Forms
Imports System
Imports Prinera.ModuleTabelaGUI
Imports Prinera.ModuleWspolneFunkcje
Imports Prinera.ModuleFunkcjeString
Imports Prinera.Module_Dane
Imports DevComponents.Editors.ComboItem

Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_OznaczenieRodzajuPracy
    Inherits DevComponents.DotNetBar.Office2007Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' VB array bounds are inclusive, so (36) gives indexes 0 to 36, and each slot stays Nothing
    ''' until filled.
    ''' </summary>
    Public Tabela_klawiszy_Niebieskie(36) As ButtonX
    Public Tabela_klawiszy_Niebieskie_nazwy(36) As String

    ''' <summary>
    ''' Same 0 to 36 bounds as the arrays above.
    ''' </summary>
    Public Tabela_klawiszy_Orange(36) As ButtonX
    Public Tabela_klawiszy_Orange_nazwy(36) As String

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit dispose, and only if one was created.
        If disposing AndAlso _components IsNot Nothing Then
            _components.Dispose()
        End If
        ' The base call runs in every case.
        MyBase.Dispose(disposing)
    End Sub

End Class
End Namespace
