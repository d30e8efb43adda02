' Event handlers for a form with ten file slots, numbered 0 to 9, each made of a browse, reset and
' open button plus page, offset, alignment and exclude controls. Every handler takes the slot
' number from the last character of the sender's Name and uses it as the key into the slot
' collections. Browsing converts the chosen file and fills and enables its slot, resetting
' disables and clears it, and opening launches the stored path. Every handler ends with
' UpdatePageRangeState so the shared page-range display follows any slot change.
Imports System.IO
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.Editors
Imports System.Windows.Forms
Imports PrineraLicenseService
Imports DevComponents.DotNetBar

Namespace Prinera
Partial Public Class Dodatkowe_NakStary
    Inherits Office2007Form

    ''' <summary>
    ''' The slot key comes from the sender's name through late binding, so Button_O3 selects slot
    ''' "3". A control added here must keep a single trailing digit that matches its slot.
    ''' </summary>
    Private Sub BrowseButton_Click(d As Object, e As EventArgs) Handles Button_O0.Click, Button_O9.Click, Button_O8.Click, Button_O7.Click, Button_O6.Click, Button_O5.Click, Button_O4.Click, Button_O3.Click, Button_O2.Click, Button_O1.Click
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            _statusText = OpenFileDialog1.FileName
            ' The conversion result replaces the raw dialog path, so the label and FilePaths hold
            ' the converted file, not the original one.
            _statusText = App.Geometry.ImpositionState.ConvertSourceToPdf(OpenFileDialog1.FileName, 1)
            ' An empty result means no usable source, so the slot stays untouched and only the
            ' form is re-enabled.
            If _statusText = "" Then
                Enabled = True
            Else
                _keyButtons(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).Enabled = True
                _buttonXs(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).Enabled = True
                FirstPageInputs(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).Enabled = True
                ' The page count becomes both the limit and the value of the first-page input,
                ' while the from-page input starts at 1. For a 5-page source this gives first page
                ' 5 and from page 1.
                FirstPageInputs(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).MaxValue = App.Geometry.ImpositionState.SourcePageCountText
                FirstPageInputs(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).Value = App.Geometry.ImpositionState.SourcePageCountText
                FromInputs(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).Enabled = True
                FromInputs(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).MaxValue = App.Geometry.ImpositionState.SourcePageCountText
                FromInputs(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).Value = 1
                FileNameLabels(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).Enabled = True
                FileNameLabels(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).Text = Path.GetFileName(_statusText)
                FilePaths(Microsoft.VisualBasic.Right(CStr(d.Name), 1)) = _statusText
                XOffsetInputs(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).Enabled = True
                YOffsetInputs(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).Enabled = True
                PageRangeInputs(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).Enabled = True
                PageRangeInputs(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).Value = 1
                _horizontalAlignBoxes(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).Enabled = True
                _verticalAlignBoxes(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).Enabled = True
                ' The exclude switch is only usable when both page inputs agree. A 1-page source
                ' gives 1 and 1, so the switch is enabled. A 5-page source gives 1 and 5, so it is
                ' disabled.
                If FromInputs(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).Value = FirstPageInputs(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).Value Then
                    ExcludeSwitches(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).Enabled = True
                Else
                    ExcludeSwitches(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).Enabled = False
                End If
                ' Runs only after the slot is filled, so the shared range state sees the new path
                ' and values.
                UpdatePageRangeState()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Puts the slot back to its empty state: every control disabled, numbers back to 1 or 0,
    ''' alignment boxes on their first entry, and the stored path and label cleared.
    ''' </summary>
    Private Sub ResetControls(d As Object, e As EventArgs) Handles Button_K0.Click, Button_K9.Click, Button_K8.Click, Button_K7.Click, Button_K6.Click, Button_K5.Click, Button_K4.Click, Button_K3.Click, Button_K2.Click, Button_K1.Click
        FirstPageInputs(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).Enabled = False
        ' The limits collapse to 1, so the only value the inputs can hold is 1.
        FirstPageInputs(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).MaxValue = 1
        FirstPageInputs(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).MinValue = 1
        FirstPageInputs(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).Value = 1
        FromInputs(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).Enabled = False
        FromInputs(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).Value = 1
        FromInputs(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).MaxValue = 1
        FromInputs(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).MinValue = 1
        FileNameLabels(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).Enabled = False
        FileNameLabels(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).Text = Nothing
        FilePaths(Microsoft.VisualBasic.Right(CStr(d.Name), 1)) = Nothing
        XOffsetInputs(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).Enabled = False
        XOffsetInputs(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).Value = 0.0#
        YOffsetInputs(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).Enabled = False
        YOffsetInputs(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).Value = 0.0#
        PageRangeInputs(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).Enabled = False
        PageRangeInputs(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).Value = 1
        _horizontalAlignBoxes(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).Enabled = False
        _horizontalAlignBoxes(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).SelectedIndex = 0
        _verticalAlignBoxes(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).Enabled = False
        _verticalAlignBoxes(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).SelectedIndex = 0
        ' The exclude switch is cleared as well as disabled, so a later browse starts with it off.
        ExcludeSwitches(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).Value = False
        ExcludeSwitches(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).Enabled = False
        _keyButtons(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).Enabled = False
        PageRangeInputs(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).Enabled = False
        _buttonXs(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).Enabled = False
        ' Refreshes the shared range state after the slot has been emptied.
        UpdatePageRangeState()
    End Sub
    ''' <summary>
    ''' Launches whatever path the slot holds through the shell, which opens it with its associated
    ''' program.
    ''' </summary>
    Private Sub OpenLink_Click(d As Object, e As EventArgs) Handles Button_E9.Click, Button_E8.Click, Button_E7.Click, Button_E6.Click, Button_E5.Click, Button_E4.Click, Button_E3.Click, Button_E2.Click, Button_E0.Click, Button_E1.Click
        Process.Start(FilePaths(Microsoft.VisualBasic.Right(CStr(d.Name), 1)))
    End Sub
    ''' <summary>
    ''' Keeps the exclude switch in step when the user edits the from-page value of a slot.
    ''' </summary>
    Private Sub OnFromPageValueChanged(d As Object, e As EventArgs) Handles II_Od_strony_0.ValueChanged, II_Od_strony_1.ValueChanged, II_Od_strony_2.ValueChanged, II_Od_strony_3.ValueChanged, II_Od_strony_4.ValueChanged, II_Od_strony_5.ValueChanged, II_Od_strony_6.ValueChanged, II_Od_strony_7.ValueChanged, II_Od_strony_8.ValueChanged, II_Od_strony_9.ValueChanged
        ' The switch is left alone until IsInitialized is set, but the range refresh below still
        ' runs on every change.
        If IsInitialized Then
            If FromInputs(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).Value = FirstPageInputs(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).Value Then
                ExcludeSwitches(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).Enabled = True
            Else
                ExcludeSwitches(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).Enabled = False
                ' When the pages no longer match, the switch is also turned off so no exclusion
                ' stays set while it is disabled.
                ExcludeSwitches(Microsoft.VisualBasic.Right(CStr(d.Name), 1)).Value = False
            End If
        End If
        ' Runs whether or not the form is initialized.
        UpdatePageRangeState()
    End Sub
End Class
End Namespace
