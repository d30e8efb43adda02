' Declares one part of a designer-generated Office2007Form class: the WithEvents fields for its
' dialogs, panels, switches, numeric inputs, check boxes, radio buttons and labels, plus the
' private layout, marker and document state that the class's methods share. Geometry is held in
' Single fields, most starting at 0.0F, next to Boolean flags, a DynamicPDF Document, a Viewer
' View, a file list and an XmlDocument. Field initialisers run before the constructor body, so
' pdfFile, xmlInterface and the black colour already exist when the constructor calls
' InitializeComponent.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.Exceptions
Imports ceTe.DynamicPDF.Viewer
Imports DevComponents.DotNetBar
Imports System.Drawing
Imports System.Xml
Imports Prinera

Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Dodatkowe_Ploterownica
    Inherits DevComponents.DotNetBar.Office2007Form

    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents means any method of this class that names one of these fields in a Handles clause
    ''' is attached to that control's events whenever the field is assigned, and detached when it is
    ''' reassigned.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents sb_Krawedz As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TableLayoutPanel17 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupPanel4 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents GP_ilosc_markerow As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents tlp_LiczbaMarkerow As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_LiczbaOsXDolna As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelX17 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_LiczbaOsXGorna As System.Windows.Forms.NumericUpDown
    Friend WithEvents TableLayoutPanel16 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblRozmiar As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_MarkerGrubosc As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblGrubosc As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_MarkerRozmiar As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelX18 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btn_MarkerKolor As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel18 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlp_NakladanePDF As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_MarginesCzolowy As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX15 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_MarginesTylny As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelX12 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_MarginesLewyPrawy As System.Windows.Forms.NumericUpDown
    Friend WithEvents TableLayoutPanel19 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX16 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX19 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_MPDF_X As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_MPDF_Y As System.Windows.Forms.NumericUpDown
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonX2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_Wykonaj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ItemContainer1 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ButtonX_Otworz As DevComponents.DotNetBar.ButtonX
    Friend WithEvents sb_PosrednieKrotkie As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ItemContainer2 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents nud_KrawedzSzerokosc As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelX9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btn_WykonajZFolderu As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents gp_Podglad As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_Filepage As System.Windows.Forms.NumericUpDown
    Friend WithEvents ExPanelMarker As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents chbMarkerB As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chbMarkerA As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chbMarkerC As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chbMarkerD As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chbMarkerE As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents rb_Nieparzyste As System.Windows.Forms.RadioButton
    Friend WithEvents rb_Parzyste As System.Windows.Forms.RadioButton
    Friend WithEvents rb_Wszystkie As System.Windows.Forms.RadioButton
    Friend WithEvents GroupPanel3 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents LabelX13 As DevComponents.DotNetBar.LabelX
    Friend WithEvents GP_RozmiarNettoStrony As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chb_Optymalizacja As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents Lbl_IloscStron As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblMarkerE As System.Windows.Forms.Label
    Friend WithEvents lblMarkerD As System.Windows.Forms.Label
    Friend WithEvents lblMarkerC As System.Windows.Forms.Label
    Friend WithEvents lblMarkerB As System.Windows.Forms.Label
    Friend WithEvents lblMarkerA As System.Windows.Forms.Label
    Friend WithEvents chb_RysujPoleOchronne As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Nothing until a View is assigned.
    ''' </summary>
    Private _currentView As ceTe.DynamicPDF.Viewer.View
    ''' <summary>
    ''' Stays Nothing, not an empty array, until assigned, so code reading it must allow for
    ''' Nothing.
    ''' </summary>
    Private _fileList As String()
    Private _isInitialized As Boolean = False
    ''' <summary>
    ''' Integer, unlike the Single geometry fields around it.
    ''' </summary>
    Private _markerSizeRounded As Integer
    Private _marginOffset As Single
    Private _elementWidth As Integer
    Private _elementHeight As Integer

    ''' <summary>
    ''' In a VB declaration list a name without its own As clause takes the type of the next As, so
    ''' _markerOffsetX and _markerOffsetY are both Single; with no initialiser they start at 0.0F,
    ''' the same value the other fields get explicitly.
    ''' </summary>
    Private _markerOffsetX, _markerOffsetY As Single, _gridWidth As Single = 0.0F, _gridHeight As Single = 0.0F
    Private _rowMarkerStep As Single = 0.0F, _columnMarkerStep As Single = 0.0F, _gridHeightRounded As Single = 0.0F
    Private _verticalStep As Single = 0.0F
    ''' <summary>
    ''' All four are Single under the same list rule and start at 0.0F.
    ''' </summary>
    Private _originX, _originY, _extentX, _extentY As Single
    ''' <summary>
    ''' Both Single by the same rule.
    ''' </summary>
    Private _heightScale, _scaleY As Single

    Private _isAutoFit As Boolean = True
    Private _drawingMarkers As Boolean = False
    ''' <summary>
    ''' ReadOnly, so only a declaration or a constructor of this class can set it; the constructor
    ''' below leaves it False.
    ''' </summary>
    Private ReadOnly _isFixedLayout As Boolean = False

    Private _documentLoaded As Boolean
    Private _currentFilePath As String
    ''' <summary>
    ''' Both Single and 0.0F by default, the same value _sheetWidth and _markerSpacingX are given
    ''' explicitly.
    ''' </summary>
    Private _pageWidth, _pageHeight As Single
    Private _sheetWidth As Single = 0.0F
    Private _markerSpacingX As Single = 0.0F

    ''' <summary>
    ''' Created along with the form, so it is not Nothing when the constructor runs; being Public,
    ''' code outside the class can read or replace it.
    ''' </summary>
    Public pdfFile As New Document

    ''' <summary>
    ''' Cyan, magenta and yellow at 0 with black at 1 gives pure black ink; ReadOnly fixes the
    ''' reference, so every use shares this one instance.
    ''' </summary>
    Private ReadOnly _blackColor As New CmykColor(0.0F, 0.0F, 0.0F, 1.0F)

    Private _innerWidth, _innerHeight As Single

    ''' <summary>
    ''' Starts Nothing, so code drawing with it must first assign a colour or check for Nothing;
    ''' MarkerKolorOB, by contrast, starts as RGB red.
    ''' </summary>
    Public MarkerKolor As ceTe.DynamicPDF.Color = Nothing
    Public MarkerKolorOB As ceTe.DynamicPDF.Color = RgbColor.Red

    ''' <summary>
    ''' Both start as empty strings rather than Nothing, so string operations on them cannot hit a
    ''' null reference before they are set.
    ''' </summary>
    Private _markerStepText As String = ""
    Private _gridHeightText As String = ""
    Public xmlInterface As New System.Xml.XmlDocument()
    ''' <summary>
    ''' Starts True while _isInitialized starts False, so code reading both sees an updating,
    ''' uninitialised state until they are changed.
    ''' </summary>
    Private _isUpdating As Boolean = True

    ''' <summary>
    ''' The field initialisers above have already run when this body starts; InitializeComponent is
    ''' the only call made here.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
End Namespace
