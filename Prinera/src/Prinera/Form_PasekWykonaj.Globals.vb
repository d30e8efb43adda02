Namespace Prinera
Partial Public Class Form_PasekWykonaj
    ' Names of DataGridView_Skladka_M's columns read by GenerujSkladke_Multi and _MultiMakieta,
    ' the same columns their sibling routines address through these lookups.
    Private ReadOnly Rodzaj_papieru_M As String = StringTable.StringTable.LookupString(77348)
    Private ReadOnly NUMER_KOLEJNOSCI_STRONY As String = StringTable.StringTable.LookupString(39390)
    Private ReadOnly NUMER_ZESZYTU As String = StringTable.StringTable.LookupString(81086)
    Private ReadOnly Nazwa_produktu_M As String = StringTable.StringTable.LookupString(76618)
    Private ReadOnly NUMER_STRONY_ARKUSZA_W_SKLADCE_M As String = StringTable.StringTable.LookupString(101676)
    ' Start and end of the temporary file name DodajZnacznikiCiecia writes under BasePath.
    Private ReadOnly ParNr As String = "\ZnacznikiCiecia_"
    Private ReadOnly ParaNumerPliku As String = ".pdf"
End Class
End Namespace
