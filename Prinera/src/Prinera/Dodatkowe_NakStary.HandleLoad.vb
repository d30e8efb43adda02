' Prepares a dialog built from ten parallel rows of controls, and lets the Escape key record a
' cancellation request. On load it hides the form and applies the colour scheme. It then gathers
' each row's designer controls into index-aligned arrays, so that position i in every array
' belongs to row i, and resets their values and toggle states. IsInitialized stays false during
' that setup and becomes true just before UpdatePageRangeState runs. CancelPending is cleared
' during load and set again only by Escape.
Imports System.ComponentModel
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls

Namespace Prinera
Partial Public Class Dodatkowe_NakStary
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' VB array bounds are upper limits, so this holds 11 by 2 integers; nothing in the load path
    ''' reads or writes it.
    ''' </summary>
    Dim PageMatrix(10, 1) As Integer
    ''' <summary>
    ''' Set to True by HandleKeyDown when Escape is pressed and reset to False in HandleLoad; it is
    ''' never cleared in between.
    ''' </summary>
    Dim CancelPending As Boolean = False

    Dim _statusText As String = ""

    ''' <summary>
    ''' Upper bound 1 gives two elements, both starting False.
    ''' </summary>
    Dim _selectedFlags As Boolean() = New Boolean(1) {}
    ''' <summary>
    ''' Each of these arrays has upper bound 9, so it holds ten elements, one per row. HandleLoad
    ''' fills them so that the same index refers to the same row in every array.
    ''' </summary>
    Private ReadOnly _kButtons() As DevComponents.DotNetBar.ButtonX = New DevComponents.DotNetBar.ButtonX(9) {}
    Private ReadOnly _keyButtons() As DevComponents.DotNetBar.ButtonX = New DevComponents.DotNetBar.ButtonX(9) {}
    Private ReadOnly FirstPageInputs() As DevComponents.Editors.IntegerInput = New DevComponents.Editors.IntegerInput(9) {}
    Private ReadOnly FromInputs() As DevComponents.Editors.IntegerInput = New DevComponents.Editors.IntegerInput(9) {}
    Private ReadOnly PageRangeInputs() As DevComponents.Editors.IntegerInput = New DevComponents.Editors.IntegerInput(9) {}
    Private ReadOnly XOffsetInputs() As DevComponents.Editors.DoubleInput = New DevComponents.Editors.DoubleInput(9) {}
    Private ReadOnly YOffsetInputs() As DevComponents.Editors.DoubleInput = New DevComponents.Editors.DoubleInput(9) {}
    Private ReadOnly FileNameLabels() As DevComponents.DotNetBar.LabelX = New DevComponents.DotNetBar.LabelX(9) {}
    ''' <summary>
    ''' HandleLoad does not fill this array, so every entry stays Nothing after load.
    ''' </summary>
    Private ReadOnly FilePaths() As String = New String(9) {}
    Private ReadOnly _buttonXs() As DevComponents.DotNetBar.ButtonX = New DevComponents.DotNetBar.ButtonX(9) {}
    Private ReadOnly _horizontalAlignBoxes() As ComboBox = New ComboBox(9) {}
    Private ReadOnly _verticalAlignBoxes() As ComboBox = New ComboBox(9) {}
    Private ReadOnly ExcludeSwitches() As SwitchButton = New SwitchButton(9) {}

    ''' <summary>
    ''' Stays False while HandleLoad assigns controls and values, and is set True just before
    ''' UpdatePageRangeState runs at the end of load.
    ''' </summary>
    Dim IsInitialized As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub HandleKeyDown(ByVal d As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        ' Only Escape is acted on; every other key passes through without changing state.
        If e.KeyCode = Keys.Escape Then
            CancelPending = True
        End If
    End Sub

    Private Sub HandleLoad(ByVal d As Object, ByVal e As EventArgs) Handles Me.Load

        ' The form starts fully transparent, and nothing in this method raises its opacity again.
        Me.Opacity = 0

        SettingsExport.SettingsExporter.ApplyColorScheme(Me)
        ' Colour schemes 1 and 4 get white progress text and every other value gets black, so that
        ' the label stays readable on the applied background.
        If My.Settings.KolorInterfejsu = 1 Or My.Settings.KolorInterfejsu = 4 Then
            ProgressBar_Postep.BackgroundStyle.TextColor = Color.White
        Else
            ProgressBar_Postep.BackgroundStyle.TextColor = Color.Black
        End If

        IsInitialized = False
        SB_RozmiarStronyDefiniowany.Value = False

        ExcludeSwitches(0) = CHB_all0
        ExcludeSwitches(1) = CHB_all1
        ExcludeSwitches(2) = CHB_all2
        ExcludeSwitches(3) = CHB_all3
        ExcludeSwitches(4) = CHB_all4
        ExcludeSwitches(5) = CHB_all5
        ExcludeSwitches(6) = CHB_all6
        ExcludeSwitches(7) = CHB_all7
        ExcludeSwitches(8) = CHB_all8
        ExcludeSwitches(9) = CHB_all9

        ' The exclude switch is disabled in every row when the form opens.
        ExcludeSwitches(0).Enabled = False
        ExcludeSwitches(1).Enabled = False
        ExcludeSwitches(2).Enabled = False
        ExcludeSwitches(3).Enabled = False
        ExcludeSwitches(4).Enabled = False
        ExcludeSwitches(5).Enabled = False
        ExcludeSwitches(6).Enabled = False
        ExcludeSwitches(7).Enabled = False
        ExcludeSwitches(8).Enabled = False
        ExcludeSwitches(9).Enabled = False

        _kButtons(0) = Button_O0
        _kButtons(1) = Button_O1
        _kButtons(2) = Button_O2
        _kButtons(3) = Button_O3
        _kButtons(4) = Button_O4
        _kButtons(5) = Button_O5
        _kButtons(6) = Button_O6
        _kButtons(7) = Button_O7
        _kButtons(8) = Button_O8
        _kButtons(9) = Button_O9

        _buttonXs(0) = Button_E0
        _buttonXs(1) = Button_E1
        _buttonXs(2) = Button_E2
        _buttonXs(3) = Button_E3
        _buttonXs(4) = Button_E4
        _buttonXs(5) = Button_E5
        _buttonXs(6) = Button_E6
        _buttonXs(7) = Button_E7
        _buttonXs(8) = Button_E8
        _buttonXs(9) = Button_E9

        ' Slot 0 takes PageSizeComboBox in place of a WH-named control, so index 0 of this array
        ' does not follow the WH naming.
        _horizontalAlignBoxes(0) = PageSizeComboBox
        _horizontalAlignBoxes(1) = WH1
        _horizontalAlignBoxes(2) = WH2
        _horizontalAlignBoxes(3) = WH3
        _horizontalAlignBoxes(4) = WH4
        _horizontalAlignBoxes(5) = WH5
        _horizontalAlignBoxes(6) = WH6
        _horizontalAlignBoxes(7) = WH7
        _horizontalAlignBoxes(8) = WH8
        _horizontalAlignBoxes(9) = WH9

        ' Slot 0 uses OrientationComboBox in place of a WV-named control, keeping this array
        ' aligned with _horizontalAlignBoxes.
        _verticalAlignBoxes(0) = OrientationComboBox
        _verticalAlignBoxes(1) = WV1
        _verticalAlignBoxes(2) = WV2
        _verticalAlignBoxes(3) = WV3
        _verticalAlignBoxes(4) = WV4
        _verticalAlignBoxes(5) = WV5
        _verticalAlignBoxes(6) = WV6
        _verticalAlignBoxes(7) = WV7
        _verticalAlignBoxes(8) = WV8
        ' Slot 9 receives WV0, because index 0 is already taken by OrientationComboBox.
        _verticalAlignBoxes(9) = WV0

        _keyButtons(0) = Button_K0
        _keyButtons(1) = Button_K1
        _keyButtons(2) = Button_K2
        _keyButtons(3) = Button_K3
        _keyButtons(4) = Button_K4
        _keyButtons(5) = Button_K5
        _keyButtons(6) = Button_K6
        _keyButtons(7) = Button_K7
        _keyButtons(8) = Button_K8
        _keyButtons(9) = Button_K9


        XOffsetInputs(0) = DI_poziom_0
        XOffsetInputs(1) = DI_poziom_1
        XOffsetInputs(2) = DI_poziom_2
        XOffsetInputs(3) = DI_poziom_3
        XOffsetInputs(4) = DI_poziom_4
        XOffsetInputs(5) = DI_poziom_5
        XOffsetInputs(6) = DI_poziom_6
        XOffsetInputs(7) = DI_poziom_7
        XOffsetInputs(8) = DI_poziom_8
        XOffsetInputs(9) = DI_poziom_9

        YOffsetInputs(0) = DI_pion_0
        YOffsetInputs(1) = DI_pion_1
        YOffsetInputs(2) = DI_pion_2
        YOffsetInputs(3) = DI_pion_3
        YOffsetInputs(4) = DI_pion_4
        YOffsetInputs(5) = DI_pion_5
        YOffsetInputs(6) = DI_pion_6
        YOffsetInputs(7) = DI_pion_7
        YOffsetInputs(8) = DI_pion_8
        YOffsetInputs(9) = DI_pion_9

        PageRangeInputs(0) = II_Zacznij_0
        PageRangeInputs(1) = II_Zacznij_1
        PageRangeInputs(2) = II_Zacznij_2
        PageRangeInputs(3) = II_Zacznij_3
        PageRangeInputs(4) = II_Zacznij_4
        PageRangeInputs(5) = II_Zacznij_5
        PageRangeInputs(6) = II_Zacznij_6
        PageRangeInputs(7) = II_Zacznij_7
        PageRangeInputs(8) = II_Zacznij_8
        PageRangeInputs(9) = II_Zacznij_9

        PageRangeInputs(0).Value = 1
        PageRangeInputs(1).Value = 1
        PageRangeInputs(2).Value = 1
        PageRangeInputs(3).Value = 1
        PageRangeInputs(4).Value = 1
        PageRangeInputs(5).Value = 1
        PageRangeInputs(6).Value = 1
        PageRangeInputs(7).Value = 1
        PageRangeInputs(8).Value = 1
        PageRangeInputs(9).Value = 1

        FirstPageInputs(0) = II_Do_strony_0
        FirstPageInputs(1) = II_Do_strony_1
        FirstPageInputs(2) = II_Do_strony_2
        FirstPageInputs(3) = II_Do_strony_3
        FirstPageInputs(4) = II_Do_strony_4
        FirstPageInputs(5) = II_Do_strony_5
        FirstPageInputs(6) = II_Do_strony_6
        FirstPageInputs(7) = II_Do_strony_7
        FirstPageInputs(8) = II_Do_strony_8
        FirstPageInputs(9) = II_Do_strony_9

        FirstPageInputs(0).Value = 1
        FirstPageInputs(1).Value = 1
        FirstPageInputs(2).Value = 1
        FirstPageInputs(3).Value = 1
        FirstPageInputs(4).Value = 1
        FirstPageInputs(5).Value = 1
        FirstPageInputs(6).Value = 1
        FirstPageInputs(7).Value = 1
        FirstPageInputs(8).Value = 1
        FirstPageInputs(9).Value = 1

        FromInputs(0) = II_Od_strony_0
        FromInputs(1) = II_Od_strony_1
        FromInputs(2) = II_Od_strony_2
        FromInputs(3) = II_Od_strony_3
        FromInputs(4) = II_Od_strony_4
        FromInputs(5) = II_Od_strony_5
        FromInputs(6) = II_Od_strony_6
        FromInputs(7) = II_Od_strony_7
        FromInputs(8) = II_Od_strony_8
        FromInputs(9) = II_Od_strony_9

        FromInputs(0).Value = 1
        FromInputs(1).Value = 1
        FromInputs(2).Value = 1
        FromInputs(3).Value = 1
        FromInputs(4).Value = 1
        FromInputs(5).Value = 1
        FromInputs(6).Value = 1
        FromInputs(7).Value = 1
        FromInputs(8).Value = 1
        FromInputs(9).Value = 1

        FileNameLabels(0) = Label_S0
        FileNameLabels(1) = Label_S1
        FileNameLabels(2) = Label_S2
        FileNameLabels(3) = Label_S3
        FileNameLabels(4) = Label_S4
        FileNameLabels(5) = Label_S5
        FileNameLabels(6) = Label_S6
        FileNameLabels(7) = Label_S7
        FileNameLabels(8) = Label_S8
        FileNameLabels(9) = Label_S9

        ' Cleared after the arrays are built, so an Escape pressed before or during load does not
        ' carry over.
        CancelPending = False

        ' Maximum 1 with Value 0 leaves the bar empty; it is also blanked and hidden until
        ' something shows it.
        ProgressBar_Postep.Maximum = 1
        ProgressBar_Postep.Value = 0
        ProgressBar_Postep.Text = ""
        ProgressBar_Postep.Visible = False

        ' Unchecks the K, O and E buttons in all ten rows. The exclude switches were only disabled
        ' above and keep whatever checked state the designer gave them.
        For i As Integer = 0 To 9
            _keyButtons(i).Checked = False
            _kButtons(i).Checked = False
            _buttonXs(i).Checked = False
        Next

        ' The SB_Polacz switch is turned on every time the form loads.
        SB_Polacz.Value = True
        _statusText = ""

        ' Undocking the main panel leaves its size and position to its own bounds rather than to
        ' the form.
        MainLayoutPanel.Dock = DockStyle.None

        ProgressIndicator.Visible = False
        ProgressIndicator.IsRunning = False
        ' IsInitialized is set True before UpdatePageRangeState is called, so that call runs with
        ' every array filled and every value reset.
        IsInitialized = True
        UpdatePageRangeState()

    End Sub

End Class
End Namespace
