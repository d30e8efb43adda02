' Prepares the EAN form when it loads, while it is still fully transparent: it applies the shared
' colour scheme, colours the SB_EAN8 switch by the selected set, and writes the code and
' background colour components onto their buttons. It then resets the output folder, the
' single-code text box and both spot flags, and calls Oblicz_kod once on that cleared state.
Imports DevComponents.DotNetBar

Namespace Prinera
Partial Public Class Dodatkowe_EAN13_v1
    Inherits DevComponents.DotNetBar.Office2007Form

    Private Sub OnFormLoad(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Opacity = 0
        SettingsExport.SettingsExporter.ApplyColorScheme(Me)
        Me.CaptionAntiAlias = True

        ' A Zestaw of 1 gives blue with white text. Any other value, 0 included, gives orange with
        ' black text.
        If My.Settings.Zestaw = 1 Then
            ' The on and off colours are the same, so toggling the switch does not change its
            ' look.
            Me.SB_EAN8.OffBackColor = My.Forms.Form_Glowna.ColorBlue
            Me.SB_EAN8.OnBackColor = My.Forms.Form_Glowna.ColorBlue
            Me.SB_EAN8.OffTextColor = Color.White
            Me.SB_EAN8.OnTextColor = Color.White
        Else
            Me.SB_EAN8.OffBackColor = My.Forms.Form_Glowna.ColorOrange
            Me.SB_EAN8.OnBackColor = My.Forms.Form_Glowna.ColorOrange
            Me.SB_EAN8.OffTextColor = Color.Black
            Me.SB_EAN8.OnTextColor = Color.Black
        End If
        Me.ButtonX_Wykonaj.Enabled = False 'żeby nie było możliwości odczytania kodu ponieważ jest generowany w samelm programie
        ' Each label lists four components in the order cyan, magenta, yellow, black, separated by
        ' "; ".
        Me.btn_KolorKodu.Text = My.Resources.ResourceStrings.txtKolor_kodu & ": " & CodeCyan & "; " & CodeMagenta & "; " & CodeYellow & "; " & CodeBlack
        Me.btn_KolorTla.Text = My.Resources.ResourceStrings.txtKolor_tla & ": " & BackgroundCyan & "; " & BackgroundMagenta & "; " & BackgroundYellow & "; " & BackgroundBlack
        _outputFolder = ""
        Me.EP_Parametry.Expanded = False
        Me.CP.Visible = False
        Me.TB_SingleCode.Text = ""
        Me.ButtonX_Wykonaj.Enabled = False
        kkSpot = False ' informacja czy kolory maja być plone
        ktSpot = False ' informacja czy kolory maja być plone
        ' This runs after every field above is reset, so Oblicz_kod sees empty text and both spot
        ' flags False.
        Oblicz_kod()
        Me.Refresh()
    End Sub


End Class
End Namespace
