' Holds the export's shared state as public module fields, with helpers that theme Windows Forms
' controls and split comma lists. The state covers merger page areas, encryption and permission
' settings, generated passwords, page and margin sizes, document metadata, colour-patch tables,
' counters and form references. Any code in the project can read or write these fields without an
' instance, and their initialisers run once when the module is first touched. The two theming
' routines walk a control tree recursively. Each sets colours from the interface-colour setting,
' then adjusts particular controls by matching their exact runtime type name against strings from
' the string table.
Imports System.Globalization
Imports DevComponents.Editors

Namespace SettingsExport
Partial Module SettingsExporter

    ''' <summary>
    ''' Both areas start as Nothing, so any reader has to handle the unassigned case before using
    ''' them.
    ''' </summary>
    Public FirstImportedArea As ceTe.DynamicPDF.Merger.ImportedPageArea = Nothing
    Public PrimaryPageArea As ceTe.DynamicPDF.Merger.ImportedPageArea = Nothing

    Public CurrentPage As ceTe.DynamicPDF.ExtendedPageDimensions
    ''' <summary>
    ''' Of the permissions set here, only printing is allowed, and high-resolution printing is off.
    ''' Editing, copying, assembly, accessibility, form filling and annotation or field updates are
    ''' all refused. The first constructor argument is read from the string table when the module
    ''' initialises.
    ''' </summary>
    Public EncryptionSettings As New ceTe.DynamicPDF.Cryptography.RC4128Security(StringTable.LookupString(147042), "") With {
        .AllowEdit = False,
        .AllowPrint = True,
        .AllowDocumentAssembly = False,
        .AllowAccessibility = False,
        .AllowHighResolutionPrinting = False,
        .AllowUpdateAnnotsAndFields = False,
        .AllowCopy = False,
        .AllowFormFilling = False
    }

    Public IsMergeEnabled As Boolean = False
    Public IsFeatureEnabled As Boolean = False
    Public IsWatermarkEnabled As Boolean = False
    Public IsExtraFeatureEnabled As Boolean = False
    Public IsCompressionEnabled As Boolean = False

    ''' <summary>
    ''' Each GeneratePassword call runs once, during module initialisation. The three values
    ''' therefore stay fixed for the process unless reassigned, and each call passes a different
    ''' flag pattern.
    ''' </summary>
    Public OwnerPassword As String = PermissionFlags.PermissionBuilder.GeneratePassword(True, True, False, True)
    Public UserPassword As String = PermissionFlags.PermissionBuilder.GeneratePassword(True, True, True, False)
    Public DefaultPassword As String = PermissionFlags.PermissionBuilder.GeneratePassword(True, True, False, False)
    Public PageCountLimit As Integer
    Public IsDocumentOpen As Boolean
    Public OutputFileName As String
    ''' <summary>
    ''' RgbColor takes components from 0 to 1, so (0, 1, 0) is full green with no red or blue.
    ''' </summary>
    Public HighlightColor As ceTe.DynamicPDF.Color = New ceTe.DynamicPDF.RgbColor(0.0F, 1.0F, 0.0F)
    Public MergedDocument As ceTe.DynamicPDF.Merger.PdfDocument
    Public PendingAction As String = ""
    Public TargetFilePath As String = ""

    Public IsPreviewMode As Boolean = False
    Public StartPageIndex As Integer = 1
    Public EndPageIndex As Integer = 1
    Public ColumnCount As Integer = 3

    ''' <summary>
    ''' The two factors are reciprocals (25.4/72 and 72/25.4). For example, 210 mm × 2.8346457 ≈
    ''' 595.3 points, and 595.3 × 0.35278 ≈ 210 mm.
    ''' </summary>
    Public ScaleFactor As Single = 0.35278F 'milimetrow na punkt
    Public UnitScale As Single = 2.8346457F 'punktow na milimetr

    Public LastError As String = ""

    Public ProducerName As String = StringTable.LookupString(71346)
    Public CreatorName As String = StringTable.LookupString(71346)
    Public IsRightToLeft As Boolean = False

    Public IsBorderVisible As Boolean = False
    Public CurrentImportedArea As ceTe.DynamicPDF.Merger.ImportedPageArea
    ''' <summary>
    ''' With ScaleFactor, the default 5-point margin is 5 × 0.35278 ≈ 1.76 mm.
    ''' </summary>
    Public MarginLeft As Single = 5.0F 'ile punktow do brzegow
    Public MarginTop As Single = 5.0F 'ile punktow do brzegow
    Public IsDuplexPrint As Boolean = False
    Public IsCollated As Boolean = False
    Public IsLandscape As Boolean = False
    Public LastSpotName As String = ""
    Public IsSortedOutput As Boolean = False
    Public IsAutoRotate As Boolean = False
    Public IsOverlayEnabled As Boolean = False
    Public IsBleedEnabled As Boolean = False

    ''' <summary>
    ''' Resolved once at initialisation from the system's special Fonts folder.
    ''' </summary>
    Public FontsFolderPath As String = Environment.GetFolderPath(Environment.SpecialFolder.Fonts)
    Public OutputFolderPath As String

    ''' <summary>
    ''' SortedDictionary keeps keys unique and enumerates them in sorted order, using the default
    ''' string comparer. Calling Add with an existing key throws ArgumentException.
    ''' </summary>
    Public BookmarkMap As New SortedDictionary(Of String, String)

    Public RowTotal As Integer = 16
    ''' <summary>
    ''' A bound of 1 gives two flags, at indexes 0 and 1.
    ''' </summary>
    Public PageSelectionFlags(1) As Boolean
    Public SavedScrollIndex As Integer = 0
    Public IsPrinterReady As Boolean = False
    Public PrinterName As String = ""
    Public PaperName As String = ""
    Public IsAutoScale As Boolean = True
    Public OffsetX As Single = 0.0F
    Public OffsetY As Single = 0.0F
    Public IsGridVisible As Boolean = False
    Public GridStep As Integer = 0
    Public RowCount As Integer
    Public MinLeftLimit As Single
    Public MinRightLimit As Single
    Public MinTopLimit As Single
    Public MinBottomLimit As Single
    ''' <summary>
    ''' Each array is declared 2×2, indexed (0..1, 0..1); Wypelnij_StartKolumny re-creates it as (count, side).
    ''' </summary>
    Public ColumnOffsets(1, 1) As Single
    Public ColumnWidths(1, 1) As Single
    Public RowOffsets(1, 1) As Single
    Public RowHeights(1, 1) As Single
    Public LineSpacing As Single
    Public CharSpacing As Single
    Public WordSpacing As Single
    Public ParagraphSpacing As Single
    Public ConfigRevision As Integer
    Public IsFitToWidth As Boolean
    Public IsMainWindowVisible As Boolean = True
    Public MainForm As Form
    Public SettingsForm As Form
    Public OutputFileSuffix As String = ""
    Public DocumentTitle As String = ""
    Public DocumentSubject As String = ""
    Public DocumentAuthor As String = ""
    Public DocumentKeywords As String = ""
    Public DocumentCreator As String = ""
    Public DocumentProducer As String = ""
    Public CustomPrefix As String = ""
    Public CustomSuffix As String = ""
    Public HeaderText As String = ""
    Public FooterText As String = ""
    Public CurrentCulture As CultureInfo
    Public DecorationsEnabled As Boolean
    Public PaddingLeft As Single
    Public PaddingTop As Single
    Public ExportIndex As Integer
    Public PageHeightIndex As Integer
    Public BasePath As String
    Public LanguageCode As String = ""
    Public ThemeName As String = ""
    Public RecentCount As Integer
    Public FileCounter As Integer = 0
    Public PassCounter As Integer = 0
    Public ErrorCount As Integer = 0
    Public RetryCount As Integer = 0
    Public WarningCount As Integer = 0
    Public IsCancelled As Boolean = False
    Public PageRotation As Integer = 0
    Public CurrentStatus As String
    Public ImportFolder As String
    Public ExportFolder As String
    Public RecentFilePath As String
    ''' <summary>
    ''' A bound of 12 gives 13 entries, 0 to 12. The Patch* arrays below share this size and are
    ''' meant to be indexed together.
    ''' </summary>
    Public PatchCyanPercent(12) As Integer
    Public PatchMagentaPercent(12) As Integer
    Public PatchYellowPercent(12) As Integer
    Public PatchBlackPercent(12) As Integer
    Public PatchIsSpot(12) As Boolean
    Public PatchSpotName(12) As String
    Public PatchSpotTint(12) As Byte
    Public ImportedBookmarks As New SortedDictionary(Of String, String)
    Public DocumentMetadata As New SortedDictionary(Of String, String)
    Public FontCache As New SortedDictionary(Of String, String)
    Public TotalPageCount As Integer
    Public IsLoading As Boolean = False
    Public IsLoadComplete As Boolean = False
    Public IsDirty As Boolean = False
    Public XPosition As Single = 0.0F
    Public StripHeightLimit As Single = 0.0F
    Public SplitCount As Integer = 0
    Public MergeCount As Integer = 0
    Public LastOpenedFile As String = ""
    Public ActiveSourceTab As String = ""
    Public TempFolder As String = ""
    Public BackupFolder As String = ""
    Public WidthMm As Single
    Public HeightMm As Single
    Public MarginRight As Single
    Public MarginBottom As Single
    Public ColumnGap As Single = 0.0F
    Public RowGap As Single = 0.0F
    Public ErrorLevelSetting As String
    Public ReplaceText As String
    Public OddLeftOffset As Single = 0.0F
    Public OddRightOffset As Single = 0.0F
    Public OddTopOffset As Single = 0.0F
    Public OddBottomOffset As Single = 0.0F
    Public BlurRadius As Single = 0.0F
    Public EvenRightOffset As Single = 0.0F
    Public EvenTopOffset As Single = 0.0F
    Public EvenBottomOffset As Single = 0.0F
    Public ColorBarHeightMm As Single = 0.0F
    ''' <summary>
    ''' Declared as one row (index 0) by five columns (0 to 4).
    ''' </summary>
    Public ButtonLabels(0, 4) As String

    ''' <summary>
    ''' Used as a GotFocus and MouseClick handler, and ignores both arguments. SendKeys.Send queues
    ''' the looked-up key string to the active window and needs a running message loop.
    ''' </summary>
    Public Sub OnControlActivated(ByVal d As Object, ByVal e As EventArgs)
        SendKeys.Send(StringTable.LookupString(147070))
    End Sub

    ''' <summary>
    ''' Scheme values 2 and 4 give the same white-on-black colours here, and any value outside 1 to
    ''' 4 leaves the control's colours untouched. Only the SwitchButton check is applied to the root
    ''' control itself. The other type-specific branches run only on children inside the loop, so a
    ''' ButtonX passed as the root gets scheme colours alone.
    ''' </summary>
    Public Sub ApplyColorScheme(ByVal d As Control)
        If My.Settings.KolorInterfejsu = 1 Then
            d.BackColor = My.Forms.Form_Glowna.ColorBlack
            d.ForeColor = My.Forms.Form_Glowna.ColorWhite
        End If
        If My.Settings.KolorInterfejsu = 2 Then
            d.BackColor = My.Forms.Form_Glowna.ColorWhite
            d.ForeColor = My.Forms.Form_Glowna.ColorBlack
        End If
        If My.Settings.KolorInterfejsu = 3 Then
            d.BackColor = My.Forms.Form_Glowna.ColorSilver
            d.ForeColor = My.Forms.Form_Glowna.ColorBlack
        End If
        If My.Settings.KolorInterfejsu = 4 Then
            d.BackColor = My.Forms.Form_Glowna.ColorWhite
            d.ForeColor = My.Forms.Form_Glowna.ColorBlack
        End If

        ' GetType().ToString() returns the exact full type name, so a subclass of the target type
        ' does not match. If the looked-up name ever matched a type other than the cast target,
        ' the implicit cast would throw InvalidCastException.
        If d.GetType().ToString() = StringTable.LookupString(147098) Then
            Dim cop As DevComponents.DotNetBar.Controls.SwitchButton = d
            If My.Forms.Form_Glowna.CP_FilePDF_i.ChunkColor = My.Forms.Form_Glowna.ColorOrange Then
                cop.OnTextColor = Color.Black
            Else
                cop.OnTextColor = Color.White
            End If
        End If

        ' Each child is first styled recursively, which covers its whole subtree and the child
        ' itself as root. The branches below then run afterwards, so their colours override the
        ' generic scheme colours the recursion just set.
        If d.HasChildren Then
            For Each c As Control In d.Controls
                ApplyColorScheme(c)
                ' In scheme 4 the button is unchecked on a Gainsboro background, and Zestaw picks
                ' the colour table. A Zestaw value other than 1 or 2 keeps the current table.
                ' Every other scheme gets the Office2007 table, a checked state and a transparent
                ' background.
                If c.GetType().ToString() = StringTable.LookupString(147192) Then
                    Dim Kb As DevComponents.DotNetBar.ButtonX = c
                    Kb.AntiAlias = True
                    If My.Settings.KolorInterfejsu = 4 Then
                        If My.Settings.Zestaw = 2 Then Kb.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
                        If My.Settings.Zestaw = 1 Then Kb.ColorTable = DevComponents.DotNetBar.eButtonColor.Blue

                        Kb.Checked = False
                        Kb.BackColor = Color.Gainsboro
                    Else
                        Kb.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
                        Kb.Checked = True
                        Kb.BackColor = Color.Transparent
                    End If
                End If

                If c.GetType().ToString() = StringTable.LookupString(147258) Then
                    AddHandler c.GotFocus, AddressOf OnControlActivated
                    AddHandler c.MouseClick, AddressOf OnControlActivated
                End If
                ' Because this runs after the recursive call, DimGray replaces the black fore
                ' colour that schemes 2 and 3 gave the group box.
                If c.GetType().ToString() = StringTable.LookupString(147330) Then
                    Dim Kc As GroupBox = c
                    If My.Settings.KolorInterfejsu = 3 Or My.Settings.KolorInterfejsu = 2 Then Kc.ForeColor = Color.DimGray
                End If

                If c.GetType().ToString() = StringTable.LookupString(147098) Then
                    Dim cop As DevComponents.DotNetBar.Controls.SwitchButton = c
                    If My.Forms.Form_Glowna.CP_FilePDF_i.ChunkColor = My.Forms.Form_Glowna.ColorOrange Then
                        cop.OnTextColor = Color.Black
                    Else
                        cop.OnTextColor = Color.White
                    End If
                End If

                ' The highlight follows the accent colour of CP_FilePDF_i. An orange accent gets
                ' an orange highlight with black text; any other accent gets a blue highlight with
                ' white text.
                If c.GetType().ToString() = StringTable.LookupString(147392) Then
                    Dim cop As DoubleInput = c
                    If My.Forms.Form_Glowna.CP_FilePDF_i.ChunkColor = My.Forms.Form_Glowna.ColorOrange Then
                        cop.Colors.Highlight = My.Forms.Form_Glowna.ColorOrange
                        cop.Colors.HighlightText = Color.Black
                    Else
                        cop.Colors.Highlight = My.Forms.Form_Glowna.ColorBlue
                        cop.Colors.HighlightText = Color.White
                    End If
                End If

                If c.GetType().ToString() = StringTable.LookupString(147462) Then
                    Dim cop As DevComponents.DotNetBar.Controls.GroupPanel = c
                    cop.Refresh()
                End If

            Next
        End If

    End Sub

    ''' <summary>
    ''' Works like ApplyColorScheme, but with no case for scheme 4 and a narrower set of child
    ''' branches. Buttons here always get the transparent Office2007 style, and their Checked state
    ''' is left alone.
    ''' </summary>
    Public Sub ApplyButtonTheme(ByVal d As Control)
        If My.Settings.KolorInterfejsu = 1 Then
            d.BackColor = My.Forms.Form_Glowna.ColorBlack
            d.ForeColor = My.Forms.Form_Glowna.ColorWhite
        End If
        If My.Settings.KolorInterfejsu = 2 Then
            d.BackColor = My.Forms.Form_Glowna.ColorWhite
            d.ForeColor = My.Forms.Form_Glowna.ColorBlack
        End If
        If My.Settings.KolorInterfejsu = 3 Then
            d.BackColor = My.Forms.Form_Glowna.ColorSilver
            d.ForeColor = My.Forms.Form_Glowna.ColorBlack
        End If

        If d.GetType().ToString() = StringTable.LookupString(147098) Then
            Dim cop As DevComponents.DotNetBar.Controls.SwitchButton = d
            If My.Forms.Form_Glowna.CP_FilePDF_i.ChunkColor = My.Forms.Form_Glowna.ColorOrange Then
                cop.OnTextColor = Color.Black
            Else
                cop.OnTextColor = Color.White
            End If
        End If

        If d.HasChildren Then
            For Each c As Control In d.Controls
                ApplyButtonTheme(c)
                ' This runs after the recursive call on the same child, so the transparent
                ' background overrides the scheme BackColor.
                If c.GetType().ToString() = StringTable.LookupString(147192) Then
                    Dim Kb As DevComponents.DotNetBar.ButtonX = c
                    Kb.BackColor = Color.Transparent
                    Kb.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
                    Kb.AntiAlias = True
                End If

                If c.GetType().ToString() = StringTable.LookupString(147258) Then
                    AddHandler c.GotFocus, AddressOf OnControlActivated
                    AddHandler c.MouseClick, AddressOf OnControlActivated
                End If
                If c.GetType().ToString() = StringTable.LookupString(147098) Then
                    Dim cop As DevComponents.DotNetBar.Controls.SwitchButton = c
                    If My.Forms.Form_Glowna.CP_FilePDF_i.ChunkColor = My.Forms.Form_Glowna.ColorOrange Then
                        cop.OnTextColor = Color.Black
                    Else
                        cop.OnTextColor = Color.White
                    End If
                End If
            Next
        End If
        ' This line sits at the end of every recursive call. The combo box font is therefore
        ' reassigned once per control visited, not once per top-level call, using a new 9-point
        ' Font each time.
        My.Forms.Form_Glowna.CBox_SchematFalcowania.Font = New Font(StringTable.LookupString(37532), 9.0F)
    End Sub

    ''' <summary>
    ''' Splits on commas and returns the last piece. For example, "a,b,c" gives "c", a string
    ''' without commas is returned whole, and "a,b," gives "" because Split keeps the trailing empty
    ''' element. Passing Nothing throws NullReferenceException at the Split call.
    ''' </summary>
    Function GetLastSegment(ByVal d As String) As String
        Dim wynik() As String = d.Split(","c)
        ' Split always returns at least one element, so GetUpperBound(0) is never below 0 and the
        ' index is always valid.
        GetLastSegment = wynik(wynik.GetUpperBound(0))
        Return GetLastSegment
    End Function

End Module
End Namespace
