' A settings window edits five numbered cutting-mark definitions. Each definition is one slot in a
' set of parallel public arrays, and SettingsExporter.ConfigRevision picks the slot that every
' handler reads and writes. Within a slot, the SB_ElementNr2 switch decides whether the shared
' spacing controls edit the 1el arrays or the 2el arrays. OdrysujInterface copies the chosen slot
' into the controls; each control's change handler copies its value back into the arrays and then
' calls Form_Glowna.Rysuj_ctp(False). ImpositionState.IsSplitPages is raised around bulk updates,
' and _activeTriggerName lets cascaded switch handlers tell which one started the chain.
' ZapiszBiezaceUstawienia_CutterDef writes all five slots to CutterDefinition.def under
' SettingsExporter.BasePath.
Imports PrineraLicenseService
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.SuperGrid
Imports DevComponents.DotNetBar.Controls
Imports System.IO
Imports SettingsExport
Imports App.Geometry
Namespace Prinera
Public Class Znaczniki_UCHIDA


    'Zmienne wykorzystywane wtrakcie działaniem formularza - elemnty
    Dim MozliwoscZamykania As Boolean = False
    ''' <summary>
    ''' Every per-slot array is declared with upper bound 5, so indices 0 to 5 exist. The loops in
    ''' this class and the file writer touch only slots 1 through 5, chosen by
    ''' SettingsExporter.ConfigRevision.
    ''' </summary>
    Public UCHIDA_Nazwa(5) As String
    ''' <summary>
    ''' Holds the Name of the switch whose handler started a chain of cascaded switch changes. It is
    ''' empty when no chain is running.
    ''' </summary>
    Public _activeTriggerName As String
    ''' <summary>
    ''' These slots are Integer, so a Decimal from a numeric control is rounded on assignment with
    ''' VB's round-half-to-even rule: 2.5 becomes 2 and 3.5 becomes 4.
    ''' </summary>
    Public UCHIDA_II_OdstepWzdluzne(5) As Integer
    Public UCHIDA_II_OdstepPoprzeczne(5) As Integer
    ''' <summary>
    ''' In this class these two arrays are read only when the definition file is written; no control
    ''' here assigns them.
    ''' </summary>
    Public UCHIDA_SB_RysujOstatniaScinka(5) As Boolean
    Public UCHIDA_SB_DI_OstatniaScinka(5) As Integer
    ''' <summary>
    ''' Written by the SB_RysujNaObuStronachArkusza handler and read back by OdrysujInterface. It is
    ''' one value per slot, shared by both elements.
    ''' </summary>
    Public UCHIDA_SB_RysujNaObuStronachArkusza(5) As Boolean

    ''' <summary>
    ''' Settings for the first element of each slot; every handler writes here when SB_ElementNr2 is
    ''' False. The 2el block below mirrors it field for field, and the file writer emits both blocks
    ''' in this same order.
    ''' </summary>
    Public UCHIDA_1el_rysuj(5) As Boolean
    Public UCHIDA_1el_centrowany_value(5) As Boolean
    Public UCHIDA_1el_DI_H1_value(5) As Single
    Public UCHIDA_1el_DI_H_value(5) As Single
    Public UCHIDA_1el_DI_H2_value(5) As Single
    Public UCHIDA_1el_SB_H1_value(5) As Boolean
    Public UCHIDA_1el_SB_H_value(5) As Boolean
    Public UCHIDA_1el_SB_H2_value(5) As Boolean
    ''' <summary>
    ''' These two flags come from HorizontalCheck1 and HorizontalCheck2. While a flag is set, the
    ''' matching numeric field, nud_H1 or nud_H2, is disabled.
    ''' </summary>
    Public UCHIDA_1el_DI_H1_ml(5) As Boolean
    Public UCHIDA_1el_DI_H2_mp(5) As Boolean
    Public UCHIDA_1el_DI_V1_value(5) As Single
    Public UCHIDA_1el_DI_V_value(5) As Single
    Public UCHIDA_1el_DI_V2_value(5) As Single
    Public UCHIDA_1el_SB_V1_value(5) As Boolean
    Public UCHIDA_1el_SB_V_value(5) As Boolean
    Public UCHIDA_1el_SB_V2_value(5) As Boolean

    ''' <summary>
    ''' Counterpart for the second element, used whenever SB_ElementNr2 is True.
    ''' </summary>
    Public UCHIDA_2el_rysuj(5) As Boolean
    Public UCHIDA_2el_centrowany_value(5) As Boolean
    Public UCHIDA_2el_DI_H1_value(5) As Single
    Public UCHIDA_2el_DI_H_value(5) As Single
    Public UCHIDA_2el_DI_H2_value(5) As Single
    Public UCHIDA_2el_SB_H1_value(5) As Boolean
    Public UCHIDA_2el_SB_H_value(5) As Boolean
    Public UCHIDA_2el_SB_H2_value(5) As Boolean
    Public UCHIDA_2el_DI_H1_ml(5) As Boolean
    Public UCHIDA_2el_DI_H2_mp(5) As Boolean
    Public UCHIDA_2el_DI_V1_value(5) As Single
    Public UCHIDA_2el_DI_V_value(5) As Single
    Public UCHIDA_2el_DI_V2_value(5) As Single
    Public UCHIDA_2el_SB_V1_value(5) As Boolean
    Public UCHIDA_2el_SB_V_value(5) As Boolean
    Public UCHIDA_2el_SB_V2_value(5) As Boolean

    ''' <summary>
    ''' Maps slot numbers 1 to 5 to the five definition buttons, so a loop can check one button and
    ''' uncheck the rest. Load leaves index 0 unset.
    ''' </summary>
    Public Tabela_definicji_znacznika(5) As ButtonX
    ''' <summary>
    ''' Load fills this with the names of btn_dz1 to btn_dz5, in slot order.
    ''' </summary>
    Public Tabela_definicji_znacznika_nazwy(5) As String


    ''' <summary>
    ''' On every close, the definition names are reloaded from JezykInterfejsu.xml, with
    ''' IsSplitPages raised only for that call. When the form closes without the OK or save-default
    ''' buttons, for example via ButtonX1 or the window's close box, the main view is redrawn
    ''' through Rysuj_ctp(False).
    ''' </summary>
    Private Sub Znaczniki_UCHIDA_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ImpositionState.IsSplitPages = True
        SettingsExporter.LoadUchidaNames(SettingsExporter.BasePath & "\JezykInterfejsu.xml", True)
        ImpositionState.IsSplitPages = False
        If MozliwoscZamykania = False Then
            Form_Glowna.Rysuj_ctp(False)
        End If
    End Sub
    ''' <summary>
    ''' The form starts fully transparent and becomes visible in the Shown handler, so the layout
    ''' and value loading below finish before it is seen. IsGridVisible is True while the controls
    ''' are loaded and is set back to False at the end.
    ''' </summary>
    Private Sub Znaczniki_UCHIDA_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Opacity = 0
        SettingsExporter.IsGridVisible = True
        SettingsExporter.ApplyColorScheme(Me)
        ' Places the form 68 pixels in from the right edge of Form_Glowna and centres it
        ' vertically. With the main form at X=100, width 1200, and this form 400 wide: X =
        ' 100+1200-400-68 = 832. With main Y=50, height 900, and this form 600 high: Y =
        ' 50+(900-600)/2 = 200.
        Me.Location = New Point(Form_Glowna.Location.X + Form_Glowna.Width - Me.Width - 68, Form_Glowna.Location.Y + (Form_Glowna.Height - Me.Height) / 2)

        ' The element switch is blue with white text when Zestaw is 1, and orange with black text
        ' for any other value.
        If My.Settings.Zestaw = 1 Then
            SB_ElementNr2.OffBackColor = Form_Glowna.ColorBlue
            SB_ElementNr2.OnBackColor = Form_Glowna.ColorBlue
            SB_ElementNr2.OffTextColor = Color.White
            SB_ElementNr2.OnTextColor = Color.White
        Else
            SB_ElementNr2.OffBackColor = Form_Glowna.ColorOrange
            SB_ElementNr2.OnBackColor = Form_Glowna.ColorOrange
            SB_ElementNr2.OffTextColor = Color.Black
            SB_ElementNr2.OnTextColor = Color.Black
        End If

        ExpandablePanel1.Style.BackColor1.Color = Form_Glowna.CP_FilePDF_i.ChunkColor
        ExpandablePanel1.Style.BackColor2.Color = Form_Glowna.CP_FilePDF_i.ChunkColor
        ExpandablePanel2.Expanded = False
        ExpandablePanel2.Style.BackColor1.Color = Form_Glowna.CP_FilePDF_i.ChunkColor
        ExpandablePanel2.Style.BackColor2.Color = Form_Glowna.CP_FilePDF_i.ChunkColor


        ' Buttons go at indices 1 to 5 so that a slot number from ConfigRevision indexes its own
        ' button directly.
        Tabela_definicji_znacznika(1) = btn_dz1
        Tabela_definicji_znacznika(2) = btn_dz2
        Tabela_definicji_znacznika(3) = btn_dz3
        Tabela_definicji_znacznika(4) = btn_dz4
        Tabela_definicji_znacznika(5) = btn_dz5

        Tabela_definicji_znacznika_nazwy(1) = btn_dz1.Name
        Tabela_definicji_znacznika_nazwy(2) = btn_dz2.Name
        Tabela_definicji_znacznika_nazwy(3) = btn_dz3.Name
        Tabela_definicji_znacznika_nazwy(4) = btn_dz4.Name
        Tabela_definicji_znacznika_nazwy(5) = btn_dz5.Name
        ExpandablePanel1.Expanded = False

        ' Only the button whose index equals ConfigRevision ends up checked and showing its sub
        ' items. If ConfigRevision lies outside 1 to 5, no button is checked.
        For i As Integer = 1 To 5
            If i = SettingsExporter.ConfigRevision Then
                Tabela_definicji_znacznika(i).Checked = True
                Tabela_definicji_znacznika(i).ShowSubItems = True
            Else
                Tabela_definicji_znacznika(i).Checked = False
                Tabela_definicji_znacznika(i).ShowSubItems = False
            End If
        Next
        ' Loads the active slot into the controls. Setting those control values raises their
        ' change handlers, which write the same values back into the arrays.
        OdrysujInterface()
        SettingsExporter.IsGridVisible = False
        ' Both panels are usable only while sb_UCHIDA is on; sb_UCHIDA_ValueChanged keeps them in
        ' step after load.
        ExpandablePanel1.Enabled = sb_UCHIDA.Value
        TagButtonsPanel.Enabled = sb_UCHIDA.Value
        MozliwoscZamykania = False

    End Sub
    ''' <summary>
    ''' The three horizontal switches form a group: turning one off sets the other two True. Each
    ''' switch is enabled only while it is on, so an off switch cannot be turned back on directly.
    ''' It comes back when another switch of the group is turned off and forces it True. Example:
    ''' all three on, the user turns off HorizontalSwitch1; HorizontalSwitch and HorizontalSwitch2
    ''' are set True and HorizontalSwitch1 becomes disabled.
    ''' </summary>
    Private Sub HorizontalSwitch_ValueChanged(d As Object, e As System.EventArgs) Handles HorizontalSwitch.ValueChanged
        ' The first handler of a chain records its sender's Name, read late-bound from the Object
        ' parameter. Handlers raised by the cascade below find the field non-empty and leave it
        ' alone.
        If _activeTriggerName = "" Then
            _activeTriggerName = d.Name.ToString
        End If
        ' Raised for the whole chain. Nested handlers raise it again but do not lower it; only the
        ' handler that recorded its name lowers it at the end.
        ImpositionState.IsSplitPages = True

        'Sprawdzenie czy jest co najmniej jeden odstęp poziomy włączony
        If HorizontalSwitch.Value = False Then
            HorizontalSwitch1.Value = True
            HorizontalSwitch2.Value = True
        End If
        HorizontalSwitch.Enabled = HorizontalSwitch.Value

        'Przypisanie danych
        If SB_ElementNr2.Value = False Then : UCHIDA_1el_SB_H_value(SettingsExporter.ConfigRevision) = HorizontalSwitch.Value : End If
        If SB_ElementNr2.Value = True Then : UCHIDA_2el_SB_H_value(SettingsExporter.ConfigRevision) = HorizontalSwitch.Value : End If

        'Ukracie lub wyświetlnie pola odstępu
        If HorizontalSwitch.Value = True And HorizontalSwitch.Visible = True Then
            nud_H.Visible = True
        Else
            nud_H.Visible = False
        End If

        If HorizontalSwitch1.Value = True And HorizontalSwitch1.Visible = True Then
            nud_H1.Visible = True
            HorizontalCheck1.Visible = True
        Else
            nud_H1.Visible = False
            HorizontalCheck1.Visible = False
        End If

        If HorizontalSwitch2.Value = True And HorizontalSwitch2.Visible = True Then
            nud_H2.Visible = True
            HorizontalCheck2.Visible = True
        Else
            nud_H2.Visible = False
            HorizontalCheck2.Visible = False
        End If

        ' Only the handler that started the chain clears the name and lowers IsSplitPages. A
        ' nested handler's sender name differs, so it skips this block.
        If d.Name.ToString = _activeTriggerName Then
            _activeTriggerName = ""
            ImpositionState.IsSplitPages = False
        End If
        ' Every handler in a chain calls Rysuj_ctp, so one click can redraw several times.
        Form_Glowna.Rysuj_ctp(False)
    End Sub
    ''' <summary>
    ''' Same group rules as HorizontalSwitch_ValueChanged, for the first side field. Turning it off
    ''' forces HorizontalSwitch and HorizontalSwitch2 on.
    ''' </summary>
    Private Sub HorizontalSwitch1_ValueChanged(d As Object, e As System.EventArgs) Handles HorizontalSwitch1.ValueChanged
        If _activeTriggerName = "" Then
            _activeTriggerName = d.Name.ToString
        End If
        ImpositionState.IsSplitPages = True
        'Sprawdzenie czy jest co najmniej jeden odstęp poziomy włączony
        If HorizontalSwitch1.Value = False Then
            HorizontalSwitch.Value = True
            HorizontalSwitch2.Value = True
        End If
        HorizontalSwitch1.Enabled = HorizontalSwitch1.Value

        'Przypisanie danych
        If SB_ElementNr2.Value = False Then : UCHIDA_1el_SB_H1_value(SettingsExporter.ConfigRevision) = HorizontalSwitch1.Value : End If
        If SB_ElementNr2.Value = True Then : UCHIDA_2el_SB_H1_value(SettingsExporter.ConfigRevision) = HorizontalSwitch1.Value : End If

        'Ukracie lub wyświetlnie pola odstępu
        If HorizontalSwitch.Value = True And HorizontalSwitch.Visible = True Then
            nud_H.Visible = True
        Else
            nud_H.Visible = False
        End If

        If HorizontalSwitch1.Value = True And HorizontalSwitch1.Visible = True Then
            nud_H1.Visible = True
            HorizontalCheck1.Visible = True
        Else
            nud_H1.Visible = False
            HorizontalCheck1.Visible = False
        End If

        If HorizontalSwitch2.Value = True And HorizontalSwitch2.Visible = True Then
            nud_H2.Visible = True
            HorizontalCheck2.Visible = True
        Else
            nud_H2.Visible = False
            HorizontalCheck2.Visible = False
        End If

        If d.Name.ToString = _activeTriggerName Then
            _activeTriggerName = ""
            ImpositionState.IsSplitPages = False
        End If
        Form_Glowna.Rysuj_ctp(False)
    End Sub
    ''' <summary>
    ''' Same pattern for the second side field. Turning it off forces HorizontalSwitch1 and
    ''' HorizontalSwitch on.
    ''' </summary>
    Private Sub HorizontalSwitch2_ValueChanged(d As Object, e As System.EventArgs) Handles HorizontalSwitch2.ValueChanged
        If _activeTriggerName = "" Then
            _activeTriggerName = d.Name.ToString
        End If
        ImpositionState.IsSplitPages = True
        'Sprawdzenie czy jest co najmniej jeden odstęp poziomy włączony
        If HorizontalSwitch2.Value = False Then
            HorizontalSwitch1.Value = True
            HorizontalSwitch.Value = True
        End If
        HorizontalSwitch2.Enabled = HorizontalSwitch2.Value

        'Przypisanie danych
        If SB_ElementNr2.Value = False Then : UCHIDA_1el_SB_H2_value(SettingsExporter.ConfigRevision) = HorizontalSwitch2.Value : End If
        If SB_ElementNr2.Value = True Then : UCHIDA_2el_SB_H2_value(SettingsExporter.ConfigRevision) = HorizontalSwitch2.Value : End If


        'Ukracie lub wyświetlnie pola odstępu
        If HorizontalSwitch.Value = True And HorizontalSwitch.Visible = True Then
            nud_H.Visible = True

        Else
            nud_H.Visible = False

        End If

        If HorizontalSwitch1.Value = True And HorizontalSwitch1.Visible = True Then
            nud_H1.Visible = True
            HorizontalCheck1.Visible = True
        Else
            nud_H1.Visible = False
            HorizontalCheck1.Visible = False
        End If

        If HorizontalSwitch2.Value = True And HorizontalSwitch2.Visible = True Then
            nud_H2.Visible = True
            HorizontalCheck2.Visible = True
        Else
            nud_H2.Visible = False
            HorizontalCheck2.Visible = False
        End If

        If d.Name.ToString = _activeTriggerName Then
            _activeTriggerName = ""
            ImpositionState.IsSplitPages = False
        End If
        Form_Glowna.Rysuj_ctp(False)
    End Sub
    ''' <summary>
    ''' The vertical group follows the same rules as the horizontal one. Its fields have no check
    ''' boxes, so only nud_V, nud_V1 and nud_V2 are shown or hidden. OdrysujInterface never changes
    ''' the Visible or IsReadOnly of these switches.
    ''' </summary>
    Private Sub VerticalSwitch1_ValueChanged(d As Object, e As System.EventArgs) Handles VerticalSwitch1.ValueChanged
        If _activeTriggerName = "" Then
            _activeTriggerName = d.Name.ToString
        End If
        ImpositionState.IsSplitPages = True
        'Sprawdzenie czy jest co najmniej jeden odstęp pionowy włączony
        If VerticalSwitch1.Value = False Then
            VerticalSwitch.Value = True
            VerticalSwitch2.Value = True
        End If
        VerticalSwitch1.Enabled = VerticalSwitch1.Value

        'Przypisanie danych
        If SB_ElementNr2.Value = False Then : UCHIDA_1el_SB_V1_value(SettingsExporter.ConfigRevision) = VerticalSwitch1.Value : End If
        If SB_ElementNr2.Value = True Then : UCHIDA_2el_SB_V1_value(SettingsExporter.ConfigRevision) = VerticalSwitch1.Value : End If

        'Ukracie lub wyświetlnie pola odstępu
        If VerticalSwitch.Value = True And VerticalSwitch.Visible = True Then
            nud_V.Visible = True
        Else
            nud_V.Visible = False
        End If

        If VerticalSwitch1.Value = True And VerticalSwitch1.Visible = True Then
            nud_V1.Visible = True
        Else
            nud_V1.Visible = False
        End If

        If VerticalSwitch2.Value = True And VerticalSwitch2.Visible = True Then
            nud_V2.Visible = True
        Else
            nud_V2.Visible = False
        End If
        If d.Name.ToString = _activeTriggerName Then
            _activeTriggerName = ""
            ImpositionState.IsSplitPages = False
        End If

        Form_Glowna.Rysuj_ctp(False)
    End Sub
    ''' <summary>
    ''' Turning the middle vertical switch off forces VerticalSwitch1 and VerticalSwitch2 on and
    ''' disables this switch until another vertical switch goes off.
    ''' </summary>
    Private Sub VerticalSwitch_ValueChanged(d As Object, e As System.EventArgs) Handles VerticalSwitch.ValueChanged
        If _activeTriggerName = "" Then
            _activeTriggerName = d.Name.ToString
        End If
        ImpositionState.IsSplitPages = True
        'Sprawdzenie czy jest co najmniej jeden odstęp pionowy włączony
        If VerticalSwitch.Value = False Then
            VerticalSwitch1.Value = True
            VerticalSwitch2.Value = True
        End If
        VerticalSwitch.Enabled = VerticalSwitch.Value

        'Przypisanie danych
        If SB_ElementNr2.Value = False Then : UCHIDA_1el_SB_V_value(SettingsExporter.ConfigRevision) = VerticalSwitch.Value : End If
        If SB_ElementNr2.Value = True Then : UCHIDA_2el_SB_V_value(SettingsExporter.ConfigRevision) = VerticalSwitch.Value : End If

        'Ukracie lub wyświetlnie pola odstępu
        If VerticalSwitch.Value = True And VerticalSwitch.Visible = True Then
            nud_V.Visible = True
        Else
            nud_V.Visible = False
        End If

        If VerticalSwitch1.Value = True And VerticalSwitch1.Visible = True Then
            nud_V1.Visible = True
        Else
            nud_V1.Visible = False
        End If

        If VerticalSwitch2.Value = True And VerticalSwitch2.Visible = True Then
            nud_V2.Visible = True
        Else
            nud_V2.Visible = False
        End If
        If d.Name.ToString = _activeTriggerName Then
            _activeTriggerName = ""
            ImpositionState.IsSplitPages = False
        End If

        Form_Glowna.Rysuj_ctp(False)
    End Sub
    ''' <summary>
    ''' Turning this switch off forces VerticalSwitch1 and VerticalSwitch on, mirroring
    ''' HorizontalSwitch2_ValueChanged.
    ''' </summary>
    Private Sub VerticalSwitch2_ValueChanged(d As Object, e As System.EventArgs) Handles VerticalSwitch2.ValueChanged
        If _activeTriggerName = "" Then
            _activeTriggerName = d.Name.ToString
        End If
        ImpositionState.IsSplitPages = True
        'Sprawdzenie czy jest co najmniej jeden odstęp pionowy włączony
        If VerticalSwitch2.Value = False Then
            VerticalSwitch1.Value = True
            VerticalSwitch.Value = True
        End If
        VerticalSwitch2.Enabled = VerticalSwitch2.Value

        'Przypisanie danych
        If SB_ElementNr2.Value = False Then : UCHIDA_1el_SB_V2_value(SettingsExporter.ConfigRevision) = VerticalSwitch2.Value : End If
        If SB_ElementNr2.Value = True Then : UCHIDA_2el_SB_V2_value(SettingsExporter.ConfigRevision) = VerticalSwitch2.Value : End If

        'Ukracie lub wyświetlnie pola odstępu
        If VerticalSwitch.Value = True And VerticalSwitch.Visible = True Then
            nud_V.Visible = True
        Else
            nud_V.Visible = False

        End If

        If VerticalSwitch1.Value = True And VerticalSwitch1.Visible = True Then
            nud_V1.Visible = True
        Else
            nud_V1.Visible = False
        End If

        If VerticalSwitch2.Value = True And VerticalSwitch2.Visible = True Then
            nud_V2.Visible = True
        Else
            nud_V2.Visible = False
        End If
        If d.Name.ToString = _activeTriggerName Then
            _activeTriggerName = ""
            ImpositionState.IsSplitPages = False
        End If
        Form_Glowna.Rysuj_ctp(False)
    End Sub
    ''' <summary>
    ''' The check box is disabled while the change is stored and the view redrawn, then re-enabled.
    ''' Focus is recorded first because disabling a control can move focus away, and it is given
    ''' back only if the box had it.
    ''' </summary>
    Private Sub HorizontalCheck1_CheckedChanged(d As Object, e As EventArgs) Handles HorizontalCheck1.CheckedChanged
        Dim hadFocus As Boolean = HorizontalCheck1.ContainsFocus
        HorizontalCheck1.Enabled = False
        ' A checked box locks nud_H1, so its numeric value stays as stored while the flag is set.
        nud_H1.Enabled = Not (HorizontalCheck1.Checked)


        If SB_ElementNr2.Value = False Then
            UCHIDA_1el_DI_H1_ml(SettingsExporter.ConfigRevision) = HorizontalCheck1.Checked
        End If
        If SB_ElementNr2.Value = True Then
            UCHIDA_2el_DI_H1_ml(SettingsExporter.ConfigRevision) = HorizontalCheck1.Checked
        End If

        Form_Glowna.Rysuj_ctp(False)
        HorizontalCheck1.Enabled = True
        If hadFocus Then HorizontalCheck1.Focus()
    End Sub
    ''' <summary>
    ''' Same pattern as HorizontalCheck1, for the second side field and nud_H2.
    ''' </summary>
    Private Sub HorizontalCheck2_CheckedChanged(d As Object, e As EventArgs) Handles HorizontalCheck2.CheckedChanged
        Dim hadFocus As Boolean = HorizontalCheck2.ContainsFocus
        HorizontalCheck2.Enabled = False
        nud_H2.Enabled = Not (HorizontalCheck2.Checked)


        If SB_ElementNr2.Value = False Then
            UCHIDA_1el_DI_H2_mp(SettingsExporter.ConfigRevision) = HorizontalCheck2.Checked
        End If
        If SB_ElementNr2.Value = True Then
            UCHIDA_2el_DI_H2_mp(SettingsExporter.ConfigRevision) = HorizontalCheck2.Checked
        End If

        Form_Glowna.Rysuj_ctp(False)
        HorizontalCheck2.Enabled = True
        If hadFocus Then HorizontalCheck2.Focus()
    End Sub
    ''' <summary>
    ''' Shows or hides tlp_DefinicjaElementu and stores the flag in the rysuj array of the current
    ''' element; exactly one of the four If blocks matches. OdrysujInterface then reloads the
    ''' controls before the redraw.
    ''' </summary>
    Private Sub SB_RysujElement_ValueChanged(d As Object, e As System.EventArgs) Handles SB_RysujElement.ValueChanged

        If SB_RysujElement.Value = False Then
            tlp_DefinicjaElementu.Visible = False
        Else
            tlp_DefinicjaElementu.Visible = True
        End If

        If SB_ElementNr2.Value = False And SB_RysujElement.Value = False Then
            UCHIDA_1el_rysuj(SettingsExporter.ConfigRevision) = False
        End If
        If SB_ElementNr2.Value = False And SB_RysujElement.Value = True Then
            UCHIDA_1el_rysuj(SettingsExporter.ConfigRevision) = True
        End If
        If SB_ElementNr2.Value = True And SB_RysujElement.Value = False Then
            UCHIDA_2el_rysuj(SettingsExporter.ConfigRevision) = False
        End If
        If SB_ElementNr2.Value = True And SB_RysujElement.Value = True Then
            UCHIDA_2el_rysuj(SettingsExporter.ConfigRevision) = True
        End If
        OdrysujInterface()
        Form_Glowna.Rysuj_ctp(False)
    End Sub
    ''' <summary>
    ''' Switching elements stores nothing itself. OdrysujInterface reloads every field from the
    ''' other element's arrays, and the handlers raised by those loads write the loaded values back.
    ''' </summary>
    Private Sub SB_ElementNr2_ValueChanged(d As Object, e As System.EventArgs) Handles SB_ElementNr2.ValueChanged

        OdrysujInterface()
    End Sub
    ''' <summary>
    ''' Stores centring for the current element. OdrysujInterface then swaps the picture and hides
    ''' or shows the side switches.
    ''' </summary>
    Private Sub SB_Wycentrowany_ValueChanged(d As Object, e As System.EventArgs) Handles SB_Wycentrowany.ValueChanged

        If SB_ElementNr2.Value = False Then
            UCHIDA_1el_centrowany_value(SettingsExporter.ConfigRevision) = SB_Wycentrowany.Value
        End If
        If SB_ElementNr2.Value = True Then
            UCHIDA_2el_centrowany_value(SettingsExporter.ConfigRevision) = SB_Wycentrowany.Value
        End If

        OdrysujInterface()
        Form_Glowna.Rysuj_ctp(False)
    End Sub
    ''' <summary>
    ''' Copies the active slot into the controls in a fixed order: shared fields, an Enabled
    ''' refresh, the element's values, centred-mode layout, then field visibility. Each assignment
    ''' may raise a change handler that writes back to the arrays and redraws. IsSplitPages is held
    ''' True for the whole method.
    ''' </summary>
    Sub OdrysujInterface()
        ImpositionState.IsSplitPages = True
        MarkNameTextBox.Text = UCHIDA_Nazwa(SettingsExporter.ConfigRevision)

        nud_OdstepKolumny.Value = UCHIDA_II_OdstepWzdluzne(SettingsExporter.ConfigRevision)
        nud_OdstepWiersze.Value = UCHIDA_II_OdstepPoprzeczne(SettingsExporter.ConfigRevision)
        SB_RysujNaObuStronachArkusza.Value = UCHIDA_SB_RysujNaObuStronachArkusza(SettingsExporter.ConfigRevision)

        ' Enabled is set from the values still on screen, before the new slot is loaded. The
        ' switch handlers raised by the loads below set it again.
        HorizontalSwitch1.Enabled = HorizontalSwitch1.Value
        HorizontalSwitch2.Enabled = HorizontalSwitch2.Value
        HorizontalSwitch.Enabled = HorizontalSwitch.Value

        VerticalSwitch1.Enabled = VerticalSwitch1.Value
        VerticalSwitch2.Enabled = VerticalSwitch2.Value
        VerticalSwitch.Enabled = VerticalSwitch.Value

        ' SB_ElementNr2 off loads the 1el arrays; on loads the 2el arrays.
        If SB_ElementNr2.Value = False Then
            SB_Wycentrowany.Value = UCHIDA_1el_centrowany_value(SettingsExporter.ConfigRevision)

            nud_H1.Value = UCHIDA_1el_DI_H1_value(SettingsExporter.ConfigRevision)
            nud_H.Value = UCHIDA_1el_DI_H_value(SettingsExporter.ConfigRevision)
            nud_H2.Value = UCHIDA_1el_DI_H2_value(SettingsExporter.ConfigRevision)
            HorizontalSwitch1.Value = UCHIDA_1el_SB_H1_value(SettingsExporter.ConfigRevision)
            HorizontalSwitch.Value = UCHIDA_1el_SB_H_value(SettingsExporter.ConfigRevision)
            HorizontalSwitch2.Value = UCHIDA_1el_SB_H2_value(SettingsExporter.ConfigRevision)
            HorizontalCheck1.Checked = UCHIDA_1el_DI_H1_ml(SettingsExporter.ConfigRevision)
            HorizontalCheck2.Checked = UCHIDA_1el_DI_H2_mp(SettingsExporter.ConfigRevision)


            nud_V1.Value = UCHIDA_1el_DI_V1_value(SettingsExporter.ConfigRevision)
            nud_V.Value = UCHIDA_1el_DI_V_value(SettingsExporter.ConfigRevision)
            nud_V2.Value = UCHIDA_1el_DI_V2_value(SettingsExporter.ConfigRevision)
            VerticalSwitch1.Value = UCHIDA_1el_SB_V1_value(SettingsExporter.ConfigRevision)
            VerticalSwitch.Value = UCHIDA_1el_SB_V_value(SettingsExporter.ConfigRevision)
            VerticalSwitch2.Value = UCHIDA_1el_SB_V2_value(SettingsExporter.ConfigRevision)

            SB_RysujElement.Value = UCHIDA_1el_rysuj(SettingsExporter.ConfigRevision)
        Else
            SB_Wycentrowany.Value = UCHIDA_2el_centrowany_value(SettingsExporter.ConfigRevision)

            nud_H1.Value = UCHIDA_2el_DI_H1_value(SettingsExporter.ConfigRevision)
            nud_H.Value = UCHIDA_2el_DI_H_value(SettingsExporter.ConfigRevision)
            nud_H2.Value = UCHIDA_2el_DI_H2_value(SettingsExporter.ConfigRevision)
            HorizontalSwitch1.Value = UCHIDA_2el_SB_H1_value(SettingsExporter.ConfigRevision)
            HorizontalSwitch.Value = UCHIDA_2el_SB_H_value(SettingsExporter.ConfigRevision)
            HorizontalSwitch2.Value = UCHIDA_2el_SB_H2_value(SettingsExporter.ConfigRevision)
            HorizontalCheck1.Checked = UCHIDA_2el_DI_H1_ml(SettingsExporter.ConfigRevision)
            HorizontalCheck2.Checked = UCHIDA_2el_DI_H2_mp(SettingsExporter.ConfigRevision)

            nud_V1.Value = UCHIDA_2el_DI_V1_value(SettingsExporter.ConfigRevision)
            nud_V.Value = UCHIDA_2el_DI_V_value(SettingsExporter.ConfigRevision)
            nud_V2.Value = UCHIDA_2el_DI_V2_value(SettingsExporter.ConfigRevision)
            VerticalSwitch1.Value = UCHIDA_2el_SB_V1_value(SettingsExporter.ConfigRevision)
            VerticalSwitch.Value = UCHIDA_2el_SB_V_value(SettingsExporter.ConfigRevision)
            VerticalSwitch2.Value = UCHIDA_2el_SB_V2_value(SettingsExporter.ConfigRevision)

            SB_RysujElement.Value = UCHIDA_2el_rysuj(SettingsExporter.ConfigRevision)
        End If
        ' In centred mode the picture changes, HorizontalSwitch becomes read-only and the two side
        ' switches are hidden. If HorizontalSwitch is off, HorizontalSwitch1 is set off. When that
        ' changes its value, its handler forces HorizontalSwitch and HorizontalSwitch2 back on.
        If SB_Wycentrowany.Value = True Then
            PictureBox1.Image = My.Resources.uchida_centrowany
            If HorizontalSwitch.Value = False Then
                HorizontalSwitch1.Value = False
            End If

            HorizontalSwitch.IsReadOnly = True

            HorizontalSwitch1.Visible = False
            HorizontalSwitch2.Visible = False

        Else
            PictureBox1.Image = My.Resources.uchida_z_lewej

            HorizontalSwitch1.Visible = True
            HorizontalSwitch2.Visible = True
            HorizontalSwitch.IsReadOnly = False
        End If

        ' Visibility is recomputed after the centred-mode block, because the Visible state of the
        ' side switches may just have changed.
        If HorizontalSwitch.Value = True And HorizontalSwitch.Visible = True Then
            nud_H.Visible = True
        Else
            nud_H.Visible = False
        End If


        If HorizontalSwitch1.Value = True And HorizontalSwitch1.Visible = True Then
            nud_H1.Visible = True
            HorizontalCheck1.Visible = True
        Else
            nud_H1.Visible = False
            HorizontalCheck1.Visible = False
        End If


        If HorizontalSwitch2.Value = True And HorizontalSwitch2.Visible = True Then
            nud_H2.Visible = True
            HorizontalCheck2.Visible = True
        Else
            nud_H2.Visible = False
            HorizontalCheck2.Visible = False
        End If


        If VerticalSwitch.Value = True And VerticalSwitch.Visible = True Then
            nud_V.Visible = True
        Else
            nud_V.Visible = False
        End If


        If VerticalSwitch1.Value = True And VerticalSwitch1.Visible = True Then
            nud_V1.Visible = True
        Else
            nud_V1.Visible = False
        End If

        If VerticalSwitch2.Value = True And VerticalSwitch2.Visible = True Then
            nud_V2.Visible = True
        Else
            nud_V2.Visible = False
        End If

        ' Writes the centring flag back for the current element, as the SB_Wycentrowany handler
        ' does. This runs even when the value did not change.
        If SB_ElementNr2.Value = False Then
            UCHIDA_1el_centrowany_value(SettingsExporter.ConfigRevision) = SB_Wycentrowany.Value
        End If
        If SB_ElementNr2.Value = True Then
            UCHIDA_2el_centrowany_value(SettingsExporter.ConfigRevision) = SB_Wycentrowany.Value
        End If
        ImpositionState.IsSplitPages = False
    End Sub
    ''' <summary>
    ''' Column spacing is shared by both elements and stored as Integer, so 2.5 becomes 2.
    ''' Form_Glowna.Zmien_Spady_Wycinarka and RecalculatePrintArea run before the redraw. The
    ''' control is disabled during the work and gets focus back if it had it.
    ''' </summary>
    Private Sub nud_OdstepKolumny_ValueChanged(d As Object, e As System.EventArgs) Handles nud_OdstepKolumny.ValueChanged
        ImpositionState.IsSplitPages = True
        Dim hadFocus As Boolean = nud_OdstepKolumny.ContainsFocus
        nud_OdstepKolumny.Enabled = False
        UCHIDA_II_OdstepWzdluzne(SettingsExporter.ConfigRevision) = nud_OdstepKolumny.Value

        Form_Glowna.Zmien_Spady_Wycinarka()

        SettingsExporter.RecalculatePrintArea()

        nud_OdstepKolumny.Enabled = True
        If hadFocus Then nud_OdstepKolumny.Focus()
        ImpositionState.IsSplitPages = False
        Form_Glowna.Rysuj_ctp(False)
    End Sub
    ''' <summary>
    ''' Row spacing follows the same steps as column spacing, into the other shared array.
    ''' </summary>
    Private Sub nud_OdstepWiersze_ValueChanged(d As Object, e As System.EventArgs) Handles nud_OdstepWiersze.ValueChanged
        ImpositionState.IsSplitPages = True
        Dim hadFocus As Boolean = nud_OdstepWiersze.ContainsFocus
        nud_OdstepWiersze.Enabled = False
        UCHIDA_II_OdstepPoprzeczne(SettingsExporter.ConfigRevision) = nud_OdstepWiersze.Value

        Form_Glowna.Zmien_Spady_Wycinarka()

        SettingsExporter.RecalculatePrintArea()

        nud_OdstepWiersze.Enabled = True
        If hadFocus Then nud_OdstepWiersze.Focus()
        ImpositionState.IsSplitPages = False
        Form_Glowna.Rysuj_ctp(False)

    End Sub
    ''' <summary>
    ''' Stores the value as Single into the current element's array, using the same
    ''' disable-and-restore-focus pattern as the check boxes.
    ''' </summary>
    Private Sub nud_H1_ValueChanged(d As Object, e As System.EventArgs) Handles nud_H1.ValueChanged
        Dim hadFocus As Boolean = nud_H1.ContainsFocus
        nud_H1.Enabled = False

        If SB_ElementNr2.Value = False Then : UCHIDA_1el_DI_H1_value(SettingsExporter.ConfigRevision) = nud_H1.Value : End If
        If SB_ElementNr2.Value = True Then : UCHIDA_2el_DI_H1_value(SettingsExporter.ConfigRevision) = nud_H1.Value : End If

        Form_Glowna.Rysuj_ctp(False)
        nud_H1.Enabled = True
        If hadFocus Then nud_H1.Focus()
    End Sub
    Private Sub nud_H_ValueChanged(d As Object, e As System.EventArgs) Handles nud_H.ValueChanged
        Dim hadFocus As Boolean = nud_H.ContainsFocus
        nud_H.Enabled = False

        If SB_ElementNr2.Value = False Then : UCHIDA_1el_DI_H_value(SettingsExporter.ConfigRevision) = nud_H.Value : End If
        If SB_ElementNr2.Value = True Then : UCHIDA_2el_DI_H_value(SettingsExporter.ConfigRevision) = nud_H.Value : End If

        Form_Glowna.Rysuj_ctp(False)
        nud_H.Enabled = True
        If hadFocus Then nud_H.Focus()
    End Sub
    Private Sub nud_H2_ValueChanged(d As Object, e As System.EventArgs) Handles nud_H2.ValueChanged
        Dim hadFocus As Boolean = nud_H2.ContainsFocus
        nud_H2.Enabled = False

        If SB_ElementNr2.Value = False Then : UCHIDA_1el_DI_H2_value(SettingsExporter.ConfigRevision) = nud_H2.Value : End If
        If SB_ElementNr2.Value = True Then : UCHIDA_2el_DI_H2_value(SettingsExporter.ConfigRevision) = nud_H2.Value : End If

        Form_Glowna.Rysuj_ctp(False)
        nud_H2.Enabled = True
        If hadFocus Then nud_H2.Focus()
    End Sub
    ''' <summary>
    ''' The vertical numeric fields follow the same pattern as the horizontal ones, writing into the
    ''' V1, V and V2 arrays.
    ''' </summary>
    Private Sub nud_V1_ValueChanged(d As Object, e As System.EventArgs) Handles nud_V1.ValueChanged
        Dim hadFocus As Boolean = nud_V1.ContainsFocus
        nud_V1.Enabled = False

        If SB_ElementNr2.Value = False Then : UCHIDA_1el_DI_V1_value(SettingsExporter.ConfigRevision) = nud_V1.Value : End If
        If SB_ElementNr2.Value = True Then : UCHIDA_2el_DI_V1_value(SettingsExporter.ConfigRevision) = nud_V1.Value : End If


        Form_Glowna.Rysuj_ctp(False)
        nud_V1.Enabled = True
        If hadFocus Then nud_V1.Focus()
    End Sub
    Private Sub nud_V_ValueChanged(d As Object, e As System.EventArgs) Handles nud_V.ValueChanged
        Dim hadFocus As Boolean = nud_V.ContainsFocus
        nud_V.Enabled = False

        If SB_ElementNr2.Value = False Then : UCHIDA_1el_DI_V_value(SettingsExporter.ConfigRevision) = nud_V.Value : End If
        If SB_ElementNr2.Value = True Then : UCHIDA_2el_DI_V_value(SettingsExporter.ConfigRevision) = nud_V.Value : End If


        Form_Glowna.Rysuj_ctp(False)
        nud_V.Enabled = True
        If hadFocus Then nud_V.Focus()
    End Sub
    Private Sub nud_V2_ValueChanged(d As Object, e As System.EventArgs) Handles nud_V2.ValueChanged
        Dim hadFocus As Boolean = nud_V2.ContainsFocus
        nud_V2.Enabled = False

        If SB_ElementNr2.Value = False Then : UCHIDA_1el_DI_V2_value(SettingsExporter.ConfigRevision) = nud_V2.Value : End If
        If SB_ElementNr2.Value = True Then : UCHIDA_2el_DI_V2_value(SettingsExporter.ConfigRevision) = nud_V2.Value : End If

        Form_Glowna.Rysuj_ctp(False)
        nud_V2.Enabled = True
        If hadFocus Then nud_V2.Focus()
    End Sub
    ''' <summary>
    ''' Each keystroke updates the active slot's name. Button captions are refreshed from these
    ''' names only when the definition file is written.
    ''' </summary>
    Private Sub MarkNameTextBox_TextChanged(d As Object, e As EventArgs) Handles MarkNameTextBox.TextChanged
        UCHIDA_Nazwa(SettingsExporter.ConfigRevision) = MarkNameTextBox.Text
    End Sub
    ''' <summary>
    ''' Mirrors this switch onto Form_Glowna.ButtonX_ZnacznikiWycinarek and enables or disables this
    ''' form's two panels to match.
    ''' </summary>
    Private Sub sb_UCHIDA_ValueChanged(d As Object, e As EventArgs) Handles sb_UCHIDA.ValueChanged


        SettingsExporter.IsGridVisible = True
        Form_Glowna.ButtonX_ZnacznikiWycinarek.Checked = sb_UCHIDA.Value
        ExpandablePanel1.Enabled = sb_UCHIDA.Value
        TagButtonsPanel.Enabled = sb_UCHIDA.Value
        ' Turning off re-enables the two main-form controls. Turning on forces RB_TrybOffsetowy
        ' off and SB_PZ_CyfraPapier on, then locks both.
        If sb_UCHIDA.Value = False Then
            Form_Glowna.SB_PZ_CyfraPapier.Enabled = True
        End If

        If sb_UCHIDA.Value = False Then
            Form_Glowna.RB_TrybOffsetowy.Enabled = True
        End If

        If sb_UCHIDA.Value = True Then
            Form_Glowna.RB_TrybOffsetowy.Value = False
            Form_Glowna.SB_PZ_CyfraPapier.Value = True
            Form_Glowna.SB_PZ_CyfraPapier.Enabled = False
            Form_Glowna.RB_TrybOffsetowy.Enabled = False
        End If

        ' ButtonX_ZnacznikiWycinarek.Checked was just set from sb_UCHIDA, so these two blocks
        ' follow the switch. Turning on stashes the four numeric values and the check box into
        ' SettingsExporter; turning off writes the stash back. Example: NUD_Sg_i at 3 when
        ' switched on is stored as 3.0 in LineSpacing and restored to 3 when switched off, even if
        ' it was changed in between.
        If Form_Glowna.ButtonX_ZnacznikiWycinarek.Checked = True Then

            Form_Glowna.RibbonBar11.Enabled = False
            Form_Glowna.btn_WlasnyRozmiarUzytka.Enabled = False

            ' CSng converts each Decimal control value to Single for the stash.
            SettingsExporter.LineSpacing = CSng(Form_Glowna.NUD_Sg_i.Value)
            SettingsExporter.CharSpacing = CSng(Form_Glowna.NUD_Sd_i.Value)
            SettingsExporter.WordSpacing = CSng(Form_Glowna.NUD_Sl_i.Value)
            SettingsExporter.ParagraphSpacing = CSng(Form_Glowna.NUD_Sp_i.Value)
            SettingsExporter.IsFitToWidth = Form_Glowna.ChB_SpadyRowne_i.Checked

        End If
        If Form_Glowna.ButtonX_ZnacznikiWycinarek.Checked = False Then

            Form_Glowna.RibbonBar11.Enabled = True
            Form_Glowna.btn_WlasnyRozmiarUzytka.Enabled = True
            Form_Glowna.NUD_Sg_i.Value = SettingsExporter.LineSpacing
            Form_Glowna.NUD_Sd_i.Value = SettingsExporter.CharSpacing
            Form_Glowna.NUD_Sl_i.Value = SettingsExporter.WordSpacing
            Form_Glowna.NUD_Sp_i.Value = SettingsExporter.ParagraphSpacing
            Form_Glowna.ChB_SpadyRowne_i.Checked = SettingsExporter.IsFitToWidth
        End If

        ' Runs after the stash or restore. Checked is then set again from sb_UCHIDA before the
        ' print area is recalculated.
        Form_Glowna.Zmien_Spady_Wycinarka()

        Form_Glowna.ButtonX_ZnacznikiWycinarek.Checked = sb_UCHIDA.Value
        SettingsExporter.RecalculatePrintArea()

        ' Focus moves to Form_Glowna.tabela only when IsWatermarkEnabled is set.
        If ImpositionState.IsWatermarkEnabled Then : Form_Glowna.tabela.Focus() : End If
        SettingsExporter.IsGridVisible = False
        Form_Glowna.Rysuj_ctp(False)

    End Sub
    ''' <summary>
    ''' Saves settings for the current Zestaw with the False flag, then marks closing as allowed so
    ''' FormClosing skips its extra redraw.
    ''' </summary>
    Private Sub ButtonX_OK_Click(d As Object, e As EventArgs) Handles ButtonX_OK.Click

        SettingsExporter.SaveSettings(My.Settings.Zestaw, False)
        MozliwoscZamykania = True
        Me.Close()

    End Sub
    ''' <summary>
    ''' Calls SaveSettings twice, with True and then False, then closes the same way as OK.
    ''' </summary>
    Private Sub btn_ZapiszDomyslne_Click(d As Object, e As EventArgs) Handles btn_ZapiszDomyslne.Click

        SettingsExporter.SaveSettings(My.Settings.Zestaw, True)
        SettingsExporter.SaveSettings(My.Settings.Zestaw, False)

        MozliwoscZamykania = True
        Me.Close()

    End Sub
    ''' <summary>
    ''' One handler serves all five definition buttons. The slot number is the last character of the
    ''' sender's name, so btn_dz3 gives 3. The names must end in a digit, because CInt throws for
    ''' any other character.
    ''' </summary>
    Private Sub btn_zn1_Click(d As Object, e As EventArgs) Handles btn_dz2.Click, btn_dz3.Click, btn_dz1.Click, btn_dz4.Click, btn_dz5.Click

        SettingsExporter.ConfigRevision = CInt(Microsoft.VisualBasic.Right(CStr(d.Name), 1))

        ImpositionState.IsSplitPages = True
        ' Same check-one, uncheck-the-rest loop as in Load.
        For i As Integer = 1 To 5
            If i = SettingsExporter.ConfigRevision Then
                Tabela_definicji_znacznika(i).Checked = True
                Tabela_definicji_znacznika(i).ShowSubItems = True
            Else
                Tabela_definicji_znacznika(i).Checked = False
                Tabela_definicji_znacznika(i).ShowSubItems = False
            End If
        Next
        ' IsGridVisible and IsSplitPages stay True while the new slot loads; both are then lowered
        ' and one final redraw follows.
        SettingsExporter.IsGridVisible = True
        OdrysujInterface()
        SettingsExporter.IsGridVisible = False
        ImpositionState.IsSplitPages = False
        Form_Glowna.Rysuj_ctp(False)
    End Sub
    Private Sub ExpandablePanel1_ExpandedChanged(d As Object, e As ExpandedChangeEventArgs) Handles ExpandablePanel1.ExpandedChanged
    End Sub
    ''' <summary>
    ''' Shared by both elements. Unlike the other handlers, this one lowers IsSplitPages without
    ''' raising it first.
    ''' </summary>
    Private Sub SB_RysujNaObuStronachArkusza_ValueChanged(d As Object, e As EventArgs) Handles SB_RysujNaObuStronachArkusza.ValueChanged

        UCHIDA_SB_RysujNaObuStronachArkusza(SettingsExporter.ConfigRevision) = SB_RysujNaObuStronachArkusza.Value
        ImpositionState.IsSplitPages = False
        Form_Glowna.Rysuj_ctp(False)
    End Sub
    ''' <summary>
    ''' Field visibility is recomputed only when the panel opens. The window's control box is hidden
    ''' while the panel is expanded and shown again when it collapses.
    ''' </summary>
    Private Sub ExpandablePanel2_ExpandedChanged(d As Object, e As ExpandedChangeEventArgs) Handles ExpandablePanel2.ExpandedChanged
        If ExpandablePanel2.Expanded Then
            If HorizontalSwitch.Value = True And HorizontalSwitch.Visible = True Then
                nud_H.Visible = True
            Else
                nud_H.Visible = False
            End If


            If HorizontalSwitch1.Value = True And HorizontalSwitch1.Visible = True Then
                nud_H1.Visible = True
                HorizontalCheck1.Visible = True
            Else
                nud_H1.Visible = False
                HorizontalCheck1.Visible = False
            End If


            If HorizontalSwitch2.Value = True And HorizontalSwitch2.Visible = True Then
                nud_H2.Visible = True
                HorizontalCheck2.Visible = True
            Else
                nud_H2.Visible = False
                HorizontalCheck2.Visible = False
            End If


            If VerticalSwitch.Value = True And VerticalSwitch.Visible = True Then
                nud_V.Visible = True
            Else
                nud_V.Visible = False
            End If
            If VerticalSwitch1.Value = True And VerticalSwitch1.Visible = True Then
                nud_V1.Visible = True
            Else
                nud_V1.Visible = False
            End If
            If VerticalSwitch2.Value = True And VerticalSwitch2.Visible = True Then
                nud_V2.Visible = True
            Else
                nud_V2.Visible = False
            End If
        End If

        If ExpandablePanel2.Expanded Then
            Me.ControlBox = False
        Else
            Me.ControlBox = True
        End If

    End Sub
    ''' <summary>
    ''' Writes CutterDefinition.def under BasePath, replacing any existing file. The file holds a
    ''' header with the major and minor version, then, for each slot 1 to 5, a marker line, the
    ''' name, one line of five shared fields, and one 16-field line per element. Any exception shows
    ''' a message dialog naming the file.
    ''' </summary>
    Public Sub ZapiszBiezaceUstawienia_CutterDef()
        Try
            Cursor.Current = Cursors.WaitCursor
            Dim sciezka As String = SettingsExporter.BasePath & "\CutterDefinition.def"
            Using sw As StreamWriter = New StreamWriter(sciezka)

            ' For example, version 3.2 writes "Cutter Definitions - Version 3;2".
            sw.WriteLine("Cutter Definitions - Version " & My.Application.Info.Version.Major & ";" & My.Application.Info.Version.Minor)
            ' ImpositionState.OutputPageCount serves as the loop counter, so that shared value is
            ' left at 6 when the loop ends.
            ImpositionState.OutputPageCount = 1
            ' The body runs before the test, so it covers counts 1 through 5.
            Do
                sw.WriteLine("ZnacznikTMP " & ImpositionState.OutputPageCount)
                sw.WriteLine(UCHIDA_Nazwa(ImpositionState.OutputPageCount))
                ' Booleans are written as True or False, and numbers use the current culture's
                ' format. Under a culture with a decimal comma, a Single appears as 2,5 inside
                ' this semicolon-separated line.
                sw.WriteLine(UCHIDA_II_OdstepWzdluzne(ImpositionState.OutputPageCount) & ";" & UCHIDA_II_OdstepPoprzeczne(ImpositionState.OutputPageCount) & ";" & UCHIDA_SB_RysujOstatniaScinka(ImpositionState.OutputPageCount) & ";" & UCHIDA_SB_DI_OstatniaScinka(ImpositionState.OutputPageCount) & ";" & UCHIDA_SB_RysujNaObuStronachArkusza(ImpositionState.OutputPageCount))

                ' The field order is fixed and matches the 1el declaration block; the 2el line
                ' below uses the same order.
                sw.WriteLine(UCHIDA_1el_rysuj(ImpositionState.OutputPageCount) & ";" & UCHIDA_1el_centrowany_value(ImpositionState.OutputPageCount) & ";" & UCHIDA_1el_DI_H1_value(ImpositionState.OutputPageCount) & ";" & UCHIDA_1el_DI_H_value(ImpositionState.OutputPageCount) & ";" & UCHIDA_1el_DI_H2_value(ImpositionState.OutputPageCount) & ";" & UCHIDA_1el_SB_H1_value(ImpositionState.OutputPageCount) & ";" & UCHIDA_1el_SB_H_value(ImpositionState.OutputPageCount) & ";" & UCHIDA_1el_SB_H2_value(ImpositionState.OutputPageCount) & ";" & UCHIDA_1el_DI_H1_ml(ImpositionState.OutputPageCount) & ";" & UCHIDA_1el_DI_H2_mp(ImpositionState.OutputPageCount) & ";" & UCHIDA_1el_DI_V1_value(ImpositionState.OutputPageCount) & ";" & UCHIDA_1el_DI_V_value(ImpositionState.OutputPageCount) & ";" & UCHIDA_1el_DI_V2_value(ImpositionState.OutputPageCount) & ";" & UCHIDA_1el_SB_V1_value(ImpositionState.OutputPageCount) & ";" & UCHIDA_1el_SB_V_value(ImpositionState.OutputPageCount) & ";" & UCHIDA_1el_SB_V2_value(ImpositionState.OutputPageCount))
                sw.WriteLine(UCHIDA_2el_rysuj(ImpositionState.OutputPageCount) & ";" & UCHIDA_2el_centrowany_value(ImpositionState.OutputPageCount) & ";" & UCHIDA_2el_DI_H1_value(ImpositionState.OutputPageCount) & ";" & UCHIDA_2el_DI_H_value(ImpositionState.OutputPageCount) & ";" & UCHIDA_2el_DI_H2_value(ImpositionState.OutputPageCount) & ";" & UCHIDA_2el_SB_H1_value(ImpositionState.OutputPageCount) & ";" & UCHIDA_2el_SB_H_value(ImpositionState.OutputPageCount) & ";" & UCHIDA_2el_SB_H2_value(ImpositionState.OutputPageCount) & ";" & UCHIDA_2el_DI_H1_ml(ImpositionState.OutputPageCount) & ";" & UCHIDA_2el_DI_H2_mp(ImpositionState.OutputPageCount) & ";" & UCHIDA_2el_DI_V1_value(ImpositionState.OutputPageCount) & ";" & UCHIDA_2el_DI_V_value(ImpositionState.OutputPageCount) & ";" & UCHIDA_2el_DI_V2_value(ImpositionState.OutputPageCount) & ";" & UCHIDA_2el_SB_V1_value(ImpositionState.OutputPageCount) & ";" & UCHIDA_2el_SB_V_value(ImpositionState.OutputPageCount) & ";" & UCHIDA_2el_SB_V2_value(ImpositionState.OutputPageCount))
                ImpositionState.OutputPageCount += 1
            Loop While ImpositionState.OutputPageCount <= 5

            'close the file
            sw.Close()
            End Using

            ' Button captions are refreshed from the names only after the whole file has been
            ' written.
            btn_dz1.Text = UCHIDA_Nazwa(1)
            btn_dz2.Text = UCHIDA_Nazwa(2)
            btn_dz3.Text = UCHIDA_Nazwa(3)
            btn_dz4.Text = UCHIDA_Nazwa(4)
            btn_dz5.Text = UCHIDA_Nazwa(5)
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & " CutterDefinition.def", My.Resources.ResourceStrings.txtKomunikat, "OK", "", "", "!"c, False)
        End Try
    End Sub
    ''' <summary>
    ''' btn_OK writes the definition file but leaves the form open.
    ''' </summary>
    Private Sub ZapiszBiezaceUstawienia(d As Object, e As EventArgs) Handles btn_OK.Click
        ZapiszBiezaceUstawienia_CutterDef()
    End Sub
    ''' <summary>
    ''' Closes without saving. MozliwoscZamykania stays False, so FormClosing redraws the main view.
    ''' </summary>
    Private Sub ButtonX1_Click(sender As Object, e As EventArgs) Handles ButtonX1.Click

        Me.Close()
    End Sub
    ''' <summary>
    ''' Raised when the form is first shown. Opacity is a 0-to-1 fraction and WinForms caps values
    ''' above 1, so 100 makes the form fully opaque.
    ''' </summary>
    Private Sub ALLOnLoad(d As Object, e As System.EventArgs) Handles Me.Shown
        Me.Opacity = 100
    End Sub
End Class
End Namespace
