Namespace Prinera
''' <summary>Members of the main window that its code uses and no source file declares, written from their callers.</summary>
Partial Public Class Form_Glowna

    ''' <summary>The form's style manager (its colour scheme).</summary>
    Public Function GetStyleManager() As DevComponents.DotNetBar.StyleManager
        Return StyleManager
    End Function

    ''' <summary>The form's tooltip, made on first use.</summary>
    Public Function GetToolTip() As System.Windows.Forms.ToolTip
        If ToolTipOne Is Nothing Then ToolTipOne = New System.Windows.Forms.ToolTip()
        Return ToolTipOne
    End Function

    ''' <summary>Grid column names of the MULTI tables, given by the same look-ups FillRowFromTables uses.</summary>
    Private NotInheritable Class KlasaDatagrid
        Public Shared ReadOnly KolumnySkladka As String() = Array.ConvertAll({49008, 49028, 49048, 49068, 49088, 49108, 49128, 49148}, Function(id) StringTable.StringTable.LookupString(id))
        Public Shared ReadOnly KolumnyObroty As String() = KolumnySkladka
        Public Shared ReadOnly KolumnyWarnings As String = StringTable.StringTable.LookupString(76618)
    End Class

    ''' <summary>Wizard state read by the preview's mouse handler: a left click rotates instead of placing, the
    ''' click follows a new wizard, the levels below which the menu stays shut, and the menu label's prefix.</summary>
    Public KreatorPlus180Click As Boolean
    Public NowyKreatorKlikniete As Boolean
    Public Licznik_Kreatorow_Kolorystyka As Integer
    Public EtykietaKreatora As String = ""

    ''' <summary>Label parts of the page-appending progress text.</summary>
    Private Const txtDoklejanie As String = "Doklejanie: "
    Private Const txtStronPdf As String = " stron PDF"

    ''' <summary>Folding-scheme names that trigger the variant picture; no source gives their value.</summary>
    Private komunikat_DO_PIONU_1, komunikat_DO_PIONU_2 As String

    ''' <summary>After a wizard placement on every sheet, summarises all groups of all sheets.</summary>
    Public Sub Fun_Kreator_EdycjaKolumn()
        KeyHandling.SheetData.SummarizeAllGroups()
    End Sub

    ''' <summary>After the die rows or columns change, gives unlocked rows and columns the net size again.</summary>
    Public Sub AktualizujWierszeKolumnyWykrojnik()
        AktualizujRozmiaryUzytka_I()
    End Sub
End Class
End Namespace
