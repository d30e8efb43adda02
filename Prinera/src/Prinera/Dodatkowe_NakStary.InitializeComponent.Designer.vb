Namespace Prinera
Partial Class Dodatkowe_NakStary

    Friend WithEvents Panel_GoraNK As System.Windows.Forms.Panel
    Friend WithEvents TLP_OpcjeNK As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TLP_PrzyciskiNK As System.Windows.Forms.TableLayoutPanel

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.MainLayoutPanel = New TableLayoutPanel()
        Me.Button_O0 = New DevComponents.DotNetBar.ButtonX()
        Me.Label_S0 = New DevComponents.DotNetBar.LabelX()
        Me.Button_K0 = New DevComponents.DotNetBar.ButtonX()
        Me.Button_E0 = New DevComponents.DotNetBar.ButtonX()
        Me.II_Zacznij_0 = New DevComponents.Editors.IntegerInput()
        Me.II_Od_strony_0 = New DevComponents.Editors.IntegerInput()
        Me.II_Do_strony_0 = New DevComponents.Editors.IntegerInput()
        Me.DI_poziom_0 = New DevComponents.Editors.DoubleInput()
        Me.DI_pion_0 = New DevComponents.Editors.DoubleInput()
        Me.WV0 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.CHB_all0 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.Button_O1 = New DevComponents.DotNetBar.ButtonX()
        Me.Label_S1 = New DevComponents.DotNetBar.LabelX()
        Me.Button_K1 = New DevComponents.DotNetBar.ButtonX()
        Me.Button_E1 = New DevComponents.DotNetBar.ButtonX()
        Me.II_Zacznij_1 = New DevComponents.Editors.IntegerInput()
        Me.II_Od_strony_1 = New DevComponents.Editors.IntegerInput()
        Me.II_Do_strony_1 = New DevComponents.Editors.IntegerInput()
        Me.DI_poziom_1 = New DevComponents.Editors.DoubleInput()
        Me.DI_pion_1 = New DevComponents.Editors.DoubleInput()
        Me.WH1 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.WV1 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.CHB_all1 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.Button_O2 = New DevComponents.DotNetBar.ButtonX()
        Me.Label_S2 = New DevComponents.DotNetBar.LabelX()
        Me.Button_K2 = New DevComponents.DotNetBar.ButtonX()
        Me.Button_E2 = New DevComponents.DotNetBar.ButtonX()
        Me.II_Zacznij_2 = New DevComponents.Editors.IntegerInput()
        Me.II_Od_strony_2 = New DevComponents.Editors.IntegerInput()
        Me.II_Do_strony_2 = New DevComponents.Editors.IntegerInput()
        Me.DI_poziom_2 = New DevComponents.Editors.DoubleInput()
        Me.DI_pion_2 = New DevComponents.Editors.DoubleInput()
        Me.WH2 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.WV2 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.CHB_all2 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.Button_O3 = New DevComponents.DotNetBar.ButtonX()
        Me.Label_S3 = New DevComponents.DotNetBar.LabelX()
        Me.Button_K3 = New DevComponents.DotNetBar.ButtonX()
        Me.Button_E3 = New DevComponents.DotNetBar.ButtonX()
        Me.II_Zacznij_3 = New DevComponents.Editors.IntegerInput()
        Me.II_Od_strony_3 = New DevComponents.Editors.IntegerInput()
        Me.II_Do_strony_3 = New DevComponents.Editors.IntegerInput()
        Me.DI_poziom_3 = New DevComponents.Editors.DoubleInput()
        Me.DI_pion_3 = New DevComponents.Editors.DoubleInput()
        Me.WH3 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.WV3 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.CHB_all3 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.Button_O4 = New DevComponents.DotNetBar.ButtonX()
        Me.Label_S4 = New DevComponents.DotNetBar.LabelX()
        Me.Button_K4 = New DevComponents.DotNetBar.ButtonX()
        Me.Button_E4 = New DevComponents.DotNetBar.ButtonX()
        Me.II_Zacznij_4 = New DevComponents.Editors.IntegerInput()
        Me.II_Od_strony_4 = New DevComponents.Editors.IntegerInput()
        Me.II_Do_strony_4 = New DevComponents.Editors.IntegerInput()
        Me.DI_poziom_4 = New DevComponents.Editors.DoubleInput()
        Me.DI_pion_4 = New DevComponents.Editors.DoubleInput()
        Me.WH4 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.WV4 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.CHB_all4 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.Button_O5 = New DevComponents.DotNetBar.ButtonX()
        Me.Label_S5 = New DevComponents.DotNetBar.LabelX()
        Me.Button_K5 = New DevComponents.DotNetBar.ButtonX()
        Me.Button_E5 = New DevComponents.DotNetBar.ButtonX()
        Me.II_Zacznij_5 = New DevComponents.Editors.IntegerInput()
        Me.II_Od_strony_5 = New DevComponents.Editors.IntegerInput()
        Me.II_Do_strony_5 = New DevComponents.Editors.IntegerInput()
        Me.DI_poziom_5 = New DevComponents.Editors.DoubleInput()
        Me.DI_pion_5 = New DevComponents.Editors.DoubleInput()
        Me.WH5 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.WV5 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.CHB_all5 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.Button_O6 = New DevComponents.DotNetBar.ButtonX()
        Me.Label_S6 = New DevComponents.DotNetBar.LabelX()
        Me.Button_K6 = New DevComponents.DotNetBar.ButtonX()
        Me.Button_E6 = New DevComponents.DotNetBar.ButtonX()
        Me.II_Zacznij_6 = New DevComponents.Editors.IntegerInput()
        Me.II_Od_strony_6 = New DevComponents.Editors.IntegerInput()
        Me.II_Do_strony_6 = New DevComponents.Editors.IntegerInput()
        Me.DI_poziom_6 = New DevComponents.Editors.DoubleInput()
        Me.DI_pion_6 = New DevComponents.Editors.DoubleInput()
        Me.WH6 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.WV6 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.CHB_all6 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.Button_O7 = New DevComponents.DotNetBar.ButtonX()
        Me.Label_S7 = New DevComponents.DotNetBar.LabelX()
        Me.Button_K7 = New DevComponents.DotNetBar.ButtonX()
        Me.Button_E7 = New DevComponents.DotNetBar.ButtonX()
        Me.II_Zacznij_7 = New DevComponents.Editors.IntegerInput()
        Me.II_Od_strony_7 = New DevComponents.Editors.IntegerInput()
        Me.II_Do_strony_7 = New DevComponents.Editors.IntegerInput()
        Me.DI_poziom_7 = New DevComponents.Editors.DoubleInput()
        Me.DI_pion_7 = New DevComponents.Editors.DoubleInput()
        Me.WH7 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.WV7 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.CHB_all7 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.Button_O8 = New DevComponents.DotNetBar.ButtonX()
        Me.Label_S8 = New DevComponents.DotNetBar.LabelX()
        Me.Button_K8 = New DevComponents.DotNetBar.ButtonX()
        Me.Button_E8 = New DevComponents.DotNetBar.ButtonX()
        Me.II_Zacznij_8 = New DevComponents.Editors.IntegerInput()
        Me.II_Od_strony_8 = New DevComponents.Editors.IntegerInput()
        Me.II_Do_strony_8 = New DevComponents.Editors.IntegerInput()
        Me.DI_poziom_8 = New DevComponents.Editors.DoubleInput()
        Me.DI_pion_8 = New DevComponents.Editors.DoubleInput()
        Me.WH8 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.WV8 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.CHB_all8 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.Button_O9 = New DevComponents.DotNetBar.ButtonX()
        Me.Label_S9 = New DevComponents.DotNetBar.LabelX()
        Me.Button_K9 = New DevComponents.DotNetBar.ButtonX()
        Me.Button_E9 = New DevComponents.DotNetBar.ButtonX()
        Me.II_Zacznij_9 = New DevComponents.Editors.IntegerInput()
        Me.II_Od_strony_9 = New DevComponents.Editors.IntegerInput()
        Me.II_Do_strony_9 = New DevComponents.Editors.IntegerInput()
        Me.DI_poziom_9 = New DevComponents.Editors.DoubleInput()
        Me.DI_pion_9 = New DevComponents.Editors.DoubleInput()
        Me.WH9 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.CHB_all9 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.GP_WlasneRozmiary = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.NUD_wysokosc_strony_NK = New DevComponents.Editors.DoubleInput()
        Me.NUD_szerokosc_strony_NK = New DevComponents.Editors.DoubleInput()
        Me.OrientationComboBox = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.PageSizeComboBox = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.SB_RozmiarStronyDefiniowany = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.TLP_OpcjeNK = New System.Windows.Forms.TableLayoutPanel()
        Me.NUD_ilosc_stron_NK = New DevComponents.Editors.IntegerInput()
        Me.lblIloscStron = New DevComponents.DotNetBar.LabelX()
        Me.SB_SiatkaMM = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.SB_Polacz = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ChB_Optymalizacja = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.Panel_GoraNK = New System.Windows.Forms.Panel()
        Me.TLP_PrzyciskiNK = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonX_Wykonaj = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_WykonajTest = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX2 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.ProgressIndicator = New DevComponents.DotNetBar.Controls.CircularProgress()
        Me.ProgressBar_Postep = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.MainLayoutPanel.Name = "MainLayoutPanel"
        Me.MainLayoutPanel.ColumnCount = 12
        Me.MainLayoutPanel.RowCount = 11
        Me.MainLayoutPanel.SetBounds(0, 234, 1100, 352) ' the code undocks it (Dock None) when no progress shows
        Me.MainLayoutPanel.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.MainLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainLayoutPanel.AutoScroll = True
        Me.Button_O0.Name = "Button_O0"
        Me.Button_O0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_O0.Text = "O0"
        Me.Label_S0.Name = "Label_S0"
        Me.Label_S0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_S0.Text = "S0"
        Me.Button_K0.Name = "Button_K0"
        Me.Button_K0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_K0.Text = "K0"
        Me.Button_E0.Name = "Button_E0"
        Me.Button_E0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_E0.Text = "E0"
        Me.II_Zacznij_0.Name = "II_Zacznij_0"
        Me.II_Zacznij_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.II_Od_strony_0.Name = "II_Od_strony_0"
        Me.II_Od_strony_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.II_Do_strony_0.Name = "II_Do_strony_0"
        Me.II_Do_strony_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DI_poziom_0.Name = "DI_poziom_0"
        Me.DI_poziom_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DI_pion_0.Name = "DI_pion_0"
        Me.DI_pion_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WV0.Name = "WV0"
        Me.WV0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CHB_all0.Name = "CHB_all0"
        Me.CHB_all0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CHB_all0.Text = "all 0"
        Me.Button_O1.Name = "Button_O1"
        Me.Button_O1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_O1.Text = "O1"
        Me.Label_S1.Name = "Label_S1"
        Me.Label_S1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_S1.Text = "S1"
        Me.Button_K1.Name = "Button_K1"
        Me.Button_K1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_K1.Text = "K1"
        Me.Button_E1.Name = "Button_E1"
        Me.Button_E1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_E1.Text = "E1"
        Me.II_Zacznij_1.Name = "II_Zacznij_1"
        Me.II_Zacznij_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.II_Od_strony_1.Name = "II_Od_strony_1"
        Me.II_Od_strony_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.II_Do_strony_1.Name = "II_Do_strony_1"
        Me.II_Do_strony_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DI_poziom_1.Name = "DI_poziom_1"
        Me.DI_poziom_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DI_pion_1.Name = "DI_pion_1"
        Me.DI_pion_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WH1.Name = "WH1"
        Me.WH1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WV1.Name = "WV1"
        Me.WV1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CHB_all1.Name = "CHB_all1"
        Me.CHB_all1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CHB_all1.Text = "all 1"
        Me.Button_O2.Name = "Button_O2"
        Me.Button_O2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_O2.Text = "O2"
        Me.Label_S2.Name = "Label_S2"
        Me.Label_S2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_S2.Text = "S2"
        Me.Button_K2.Name = "Button_K2"
        Me.Button_K2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_K2.Text = "K2"
        Me.Button_E2.Name = "Button_E2"
        Me.Button_E2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_E2.Text = "E2"
        Me.II_Zacznij_2.Name = "II_Zacznij_2"
        Me.II_Zacznij_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.II_Od_strony_2.Name = "II_Od_strony_2"
        Me.II_Od_strony_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.II_Do_strony_2.Name = "II_Do_strony_2"
        Me.II_Do_strony_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DI_poziom_2.Name = "DI_poziom_2"
        Me.DI_poziom_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DI_pion_2.Name = "DI_pion_2"
        Me.DI_pion_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WH2.Name = "WH2"
        Me.WH2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WV2.Name = "WV2"
        Me.WV2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CHB_all2.Name = "CHB_all2"
        Me.CHB_all2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CHB_all2.Text = "all 2"
        Me.Button_O3.Name = "Button_O3"
        Me.Button_O3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_O3.Text = "O3"
        Me.Label_S3.Name = "Label_S3"
        Me.Label_S3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_S3.Text = "S3"
        Me.Button_K3.Name = "Button_K3"
        Me.Button_K3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_K3.Text = "K3"
        Me.Button_E3.Name = "Button_E3"
        Me.Button_E3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_E3.Text = "E3"
        Me.II_Zacznij_3.Name = "II_Zacznij_3"
        Me.II_Zacznij_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.II_Od_strony_3.Name = "II_Od_strony_3"
        Me.II_Od_strony_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.II_Do_strony_3.Name = "II_Do_strony_3"
        Me.II_Do_strony_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DI_poziom_3.Name = "DI_poziom_3"
        Me.DI_poziom_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DI_pion_3.Name = "DI_pion_3"
        Me.DI_pion_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WH3.Name = "WH3"
        Me.WH3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WV3.Name = "WV3"
        Me.WV3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CHB_all3.Name = "CHB_all3"
        Me.CHB_all3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CHB_all3.Text = "all 3"
        Me.Button_O4.Name = "Button_O4"
        Me.Button_O4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_O4.Text = "O4"
        Me.Label_S4.Name = "Label_S4"
        Me.Label_S4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_S4.Text = "S4"
        Me.Button_K4.Name = "Button_K4"
        Me.Button_K4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_K4.Text = "K4"
        Me.Button_E4.Name = "Button_E4"
        Me.Button_E4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_E4.Text = "E4"
        Me.II_Zacznij_4.Name = "II_Zacznij_4"
        Me.II_Zacznij_4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.II_Od_strony_4.Name = "II_Od_strony_4"
        Me.II_Od_strony_4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.II_Do_strony_4.Name = "II_Do_strony_4"
        Me.II_Do_strony_4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DI_poziom_4.Name = "DI_poziom_4"
        Me.DI_poziom_4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DI_pion_4.Name = "DI_pion_4"
        Me.DI_pion_4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WH4.Name = "WH4"
        Me.WH4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WV4.Name = "WV4"
        Me.WV4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CHB_all4.Name = "CHB_all4"
        Me.CHB_all4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CHB_all4.Text = "all 4"
        Me.Button_O5.Name = "Button_O5"
        Me.Button_O5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_O5.Text = "O5"
        Me.Label_S5.Name = "Label_S5"
        Me.Label_S5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_S5.Text = "S5"
        Me.Button_K5.Name = "Button_K5"
        Me.Button_K5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_K5.Text = "K5"
        Me.Button_E5.Name = "Button_E5"
        Me.Button_E5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_E5.Text = "E5"
        Me.II_Zacznij_5.Name = "II_Zacznij_5"
        Me.II_Zacznij_5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.II_Od_strony_5.Name = "II_Od_strony_5"
        Me.II_Od_strony_5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.II_Do_strony_5.Name = "II_Do_strony_5"
        Me.II_Do_strony_5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DI_poziom_5.Name = "DI_poziom_5"
        Me.DI_poziom_5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DI_pion_5.Name = "DI_pion_5"
        Me.DI_pion_5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WH5.Name = "WH5"
        Me.WH5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WV5.Name = "WV5"
        Me.WV5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CHB_all5.Name = "CHB_all5"
        Me.CHB_all5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CHB_all5.Text = "all 5"
        Me.Button_O6.Name = "Button_O6"
        Me.Button_O6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_O6.Text = "O6"
        Me.Label_S6.Name = "Label_S6"
        Me.Label_S6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_S6.Text = "S6"
        Me.Button_K6.Name = "Button_K6"
        Me.Button_K6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_K6.Text = "K6"
        Me.Button_E6.Name = "Button_E6"
        Me.Button_E6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_E6.Text = "E6"
        Me.II_Zacznij_6.Name = "II_Zacznij_6"
        Me.II_Zacznij_6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.II_Od_strony_6.Name = "II_Od_strony_6"
        Me.II_Od_strony_6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.II_Do_strony_6.Name = "II_Do_strony_6"
        Me.II_Do_strony_6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DI_poziom_6.Name = "DI_poziom_6"
        Me.DI_poziom_6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DI_pion_6.Name = "DI_pion_6"
        Me.DI_pion_6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WH6.Name = "WH6"
        Me.WH6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WV6.Name = "WV6"
        Me.WV6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CHB_all6.Name = "CHB_all6"
        Me.CHB_all6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CHB_all6.Text = "all 6"
        Me.Button_O7.Name = "Button_O7"
        Me.Button_O7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_O7.Text = "O7"
        Me.Label_S7.Name = "Label_S7"
        Me.Label_S7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_S7.Text = "S7"
        Me.Button_K7.Name = "Button_K7"
        Me.Button_K7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_K7.Text = "K7"
        Me.Button_E7.Name = "Button_E7"
        Me.Button_E7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_E7.Text = "E7"
        Me.II_Zacznij_7.Name = "II_Zacznij_7"
        Me.II_Zacznij_7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.II_Od_strony_7.Name = "II_Od_strony_7"
        Me.II_Od_strony_7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.II_Do_strony_7.Name = "II_Do_strony_7"
        Me.II_Do_strony_7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DI_poziom_7.Name = "DI_poziom_7"
        Me.DI_poziom_7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DI_pion_7.Name = "DI_pion_7"
        Me.DI_pion_7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WH7.Name = "WH7"
        Me.WH7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WV7.Name = "WV7"
        Me.WV7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CHB_all7.Name = "CHB_all7"
        Me.CHB_all7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CHB_all7.Text = "all 7"
        Me.Button_O8.Name = "Button_O8"
        Me.Button_O8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_O8.Text = "O8"
        Me.Label_S8.Name = "Label_S8"
        Me.Label_S8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_S8.Text = "S8"
        Me.Button_K8.Name = "Button_K8"
        Me.Button_K8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_K8.Text = "K8"
        Me.Button_E8.Name = "Button_E8"
        Me.Button_E8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_E8.Text = "E8"
        Me.II_Zacznij_8.Name = "II_Zacznij_8"
        Me.II_Zacznij_8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.II_Od_strony_8.Name = "II_Od_strony_8"
        Me.II_Od_strony_8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.II_Do_strony_8.Name = "II_Do_strony_8"
        Me.II_Do_strony_8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DI_poziom_8.Name = "DI_poziom_8"
        Me.DI_poziom_8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DI_pion_8.Name = "DI_pion_8"
        Me.DI_pion_8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WH8.Name = "WH8"
        Me.WH8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WV8.Name = "WV8"
        Me.WV8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CHB_all8.Name = "CHB_all8"
        Me.CHB_all8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CHB_all8.Text = "all 8"
        Me.Button_O9.Name = "Button_O9"
        Me.Button_O9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_O9.Text = "O9"
        Me.Label_S9.Name = "Label_S9"
        Me.Label_S9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_S9.Text = "S9"
        Me.Button_K9.Name = "Button_K9"
        Me.Button_K9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_K9.Text = "K9"
        Me.Button_E9.Name = "Button_E9"
        Me.Button_E9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_E9.Text = "E9"
        Me.II_Zacznij_9.Name = "II_Zacznij_9"
        Me.II_Zacznij_9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.II_Od_strony_9.Name = "II_Od_strony_9"
        Me.II_Od_strony_9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.II_Do_strony_9.Name = "II_Do_strony_9"
        Me.II_Do_strony_9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DI_poziom_9.Name = "DI_poziom_9"
        Me.DI_poziom_9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DI_pion_9.Name = "DI_pion_9"
        Me.DI_pion_9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WH9.Name = "WH9"
        Me.WH9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CHB_all9.Name = "CHB_all9"
        Me.CHB_all9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CHB_all9.Text = "all 9"
        Me.GP_WlasneRozmiary.Name = "GP_WlasneRozmiary"
        Me.GP_WlasneRozmiary.Dock = System.Windows.Forms.DockStyle.Left
        Me.GP_WlasneRozmiary.Width = 300
        Me.GP_WlasneRozmiary.Text = "Wlasne Rozmiary"
        Me.NUD_wysokosc_strony_NK.Name = "NUD_wysokosc_strony_NK"
        Me.NUD_wysokosc_strony_NK.Dock = System.Windows.Forms.DockStyle.Top
        Me.NUD_wysokosc_strony_NK.Height = 26
        Me.NUD_szerokosc_strony_NK.Name = "NUD_szerokosc_strony_NK"
        Me.NUD_szerokosc_strony_NK.Dock = System.Windows.Forms.DockStyle.Top
        Me.NUD_szerokosc_strony_NK.Height = 26
        Me.OrientationComboBox.Name = "OrientationComboBox"
        Me.OrientationComboBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.OrientationComboBox.Height = 26
        Me.PageSizeComboBox.Name = "PageSizeComboBox"
        Me.PageSizeComboBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.PageSizeComboBox.Height = 26
        Me.SB_RozmiarStronyDefiniowany.Name = "SB_RozmiarStronyDefiniowany"
        Me.SB_RozmiarStronyDefiniowany.Dock = System.Windows.Forms.DockStyle.Top
        Me.SB_RozmiarStronyDefiniowany.Height = 26
        Me.SB_RozmiarStronyDefiniowany.Text = "Rozmiar Strony Definiowany"
        Me.TLP_OpcjeNK.Name = "TLP_OpcjeNK"
        Me.TLP_OpcjeNK.ColumnCount = 2
        Me.TLP_OpcjeNK.RowCount = 5
        Me.TLP_OpcjeNK.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_ilosc_stron_NK.Name = "NUD_ilosc_stron_NK"
        Me.NUD_ilosc_stron_NK.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblIloscStron.Name = "lblIloscStron"
        Me.lblIloscStron.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblIloscStron.Text = "0"
        Me.SB_SiatkaMM.Name = "SB_SiatkaMM"
        Me.SB_SiatkaMM.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SB_SiatkaMM.Text = "Siatka MM"
        Me.SB_Polacz.Name = "SB_Polacz"
        Me.SB_Polacz.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SB_Polacz.Text = "Polacz"
        Me.ChB_Optymalizacja.Name = "ChB_Optymalizacja"
        Me.ChB_Optymalizacja.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChB_Optymalizacja.Text = "Optymalizacja"
        Me.Panel_GoraNK.Name = "Panel_GoraNK"
        Me.Panel_GoraNK.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_GoraNK.Height = 234
        Me.TLP_PrzyciskiNK.Name = "TLP_PrzyciskiNK"
        Me.TLP_PrzyciskiNK.ColumnCount = 7
        Me.TLP_PrzyciskiNK.RowCount = 1
        Me.TLP_PrzyciskiNK.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TLP_PrzyciskiNK.Height = 34
        Me.ButtonX_Wykonaj.Name = "ButtonX_Wykonaj"
        Me.ButtonX_Wykonaj.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonX_Wykonaj.Text = "Wykonaj"
        Me.ButtonX_WykonajTest.Name = "ButtonX_WykonajTest"
        Me.ButtonX_WykonajTest.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonX_WykonajTest.Text = "Wykonaj Test"
        Me.ButtonX1.Name = "ButtonX1"
        Me.ButtonX1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonX1.Text = "Button X1"
        Me.ButtonX2.Name = "ButtonX2"
        Me.ButtonX2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonX2.Text = "Button X2"
        Me.ButtonX_Anuluj.Name = "ButtonX_Anuluj"
        Me.ButtonX_Anuluj.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonX_Anuluj.Text = "Anuluj"
        Me.ProgressIndicator.Name = "ProgressIndicator"
        Me.ProgressIndicator.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ProgressBar_Postep.Name = "ProgressBar_Postep"
        Me.ProgressBar_Postep.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainLayoutPanel.Controls.Add(New System.Windows.Forms.Label() With {.Text = "O", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Fill}, 0, 0)
        Me.MainLayoutPanel.Controls.Add(New System.Windows.Forms.Label() With {.Text = "S", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Fill}, 1, 0)
        Me.MainLayoutPanel.Controls.Add(New System.Windows.Forms.Label() With {.Text = "K", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Fill}, 2, 0)
        Me.MainLayoutPanel.Controls.Add(New System.Windows.Forms.Label() With {.Text = "E", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Fill}, 3, 0)
        Me.MainLayoutPanel.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Zacznij", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Fill}, 4, 0)
        Me.MainLayoutPanel.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Od strony", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Fill}, 5, 0)
        Me.MainLayoutPanel.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Do strony", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Fill}, 6, 0)
        Me.MainLayoutPanel.Controls.Add(New System.Windows.Forms.Label() With {.Text = "poziom", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Fill}, 7, 0)
        Me.MainLayoutPanel.Controls.Add(New System.Windows.Forms.Label() With {.Text = "pion", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Fill}, 8, 0)
        Me.MainLayoutPanel.Controls.Add(New System.Windows.Forms.Label() With {.Text = "WH", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Fill}, 9, 0)
        Me.MainLayoutPanel.Controls.Add(New System.Windows.Forms.Label() With {.Text = "WV", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Fill}, 10, 0)
        Me.MainLayoutPanel.Controls.Add(New System.Windows.Forms.Label() With {.Text = "all", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Fill}, 11, 0)
        Me.MainLayoutPanel.Controls.Add(Me.Button_O0, 0, 1)
        Me.MainLayoutPanel.Controls.Add(Me.Label_S0, 1, 1)
        Me.MainLayoutPanel.Controls.Add(Me.Button_K0, 2, 1)
        Me.MainLayoutPanel.Controls.Add(Me.Button_E0, 3, 1)
        Me.MainLayoutPanel.Controls.Add(Me.II_Zacznij_0, 4, 1)
        Me.MainLayoutPanel.Controls.Add(Me.II_Od_strony_0, 5, 1)
        Me.MainLayoutPanel.Controls.Add(Me.II_Do_strony_0, 6, 1)
        Me.MainLayoutPanel.Controls.Add(Me.DI_poziom_0, 7, 1)
        Me.MainLayoutPanel.Controls.Add(Me.DI_pion_0, 8, 1)
        Me.MainLayoutPanel.Controls.Add(Me.WV0, 10, 1)
        Me.MainLayoutPanel.Controls.Add(Me.CHB_all0, 11, 1)
        Me.MainLayoutPanel.Controls.Add(Me.Button_O1, 0, 2)
        Me.MainLayoutPanel.Controls.Add(Me.Label_S1, 1, 2)
        Me.MainLayoutPanel.Controls.Add(Me.Button_K1, 2, 2)
        Me.MainLayoutPanel.Controls.Add(Me.Button_E1, 3, 2)
        Me.MainLayoutPanel.Controls.Add(Me.II_Zacznij_1, 4, 2)
        Me.MainLayoutPanel.Controls.Add(Me.II_Od_strony_1, 5, 2)
        Me.MainLayoutPanel.Controls.Add(Me.II_Do_strony_1, 6, 2)
        Me.MainLayoutPanel.Controls.Add(Me.DI_poziom_1, 7, 2)
        Me.MainLayoutPanel.Controls.Add(Me.DI_pion_1, 8, 2)
        Me.MainLayoutPanel.Controls.Add(Me.WH1, 9, 2)
        Me.MainLayoutPanel.Controls.Add(Me.WV1, 10, 2)
        Me.MainLayoutPanel.Controls.Add(Me.CHB_all1, 11, 2)
        Me.MainLayoutPanel.Controls.Add(Me.Button_O2, 0, 3)
        Me.MainLayoutPanel.Controls.Add(Me.Label_S2, 1, 3)
        Me.MainLayoutPanel.Controls.Add(Me.Button_K2, 2, 3)
        Me.MainLayoutPanel.Controls.Add(Me.Button_E2, 3, 3)
        Me.MainLayoutPanel.Controls.Add(Me.II_Zacznij_2, 4, 3)
        Me.MainLayoutPanel.Controls.Add(Me.II_Od_strony_2, 5, 3)
        Me.MainLayoutPanel.Controls.Add(Me.II_Do_strony_2, 6, 3)
        Me.MainLayoutPanel.Controls.Add(Me.DI_poziom_2, 7, 3)
        Me.MainLayoutPanel.Controls.Add(Me.DI_pion_2, 8, 3)
        Me.MainLayoutPanel.Controls.Add(Me.WH2, 9, 3)
        Me.MainLayoutPanel.Controls.Add(Me.WV2, 10, 3)
        Me.MainLayoutPanel.Controls.Add(Me.CHB_all2, 11, 3)
        Me.MainLayoutPanel.Controls.Add(Me.Button_O3, 0, 4)
        Me.MainLayoutPanel.Controls.Add(Me.Label_S3, 1, 4)
        Me.MainLayoutPanel.Controls.Add(Me.Button_K3, 2, 4)
        Me.MainLayoutPanel.Controls.Add(Me.Button_E3, 3, 4)
        Me.MainLayoutPanel.Controls.Add(Me.II_Zacznij_3, 4, 4)
        Me.MainLayoutPanel.Controls.Add(Me.II_Od_strony_3, 5, 4)
        Me.MainLayoutPanel.Controls.Add(Me.II_Do_strony_3, 6, 4)
        Me.MainLayoutPanel.Controls.Add(Me.DI_poziom_3, 7, 4)
        Me.MainLayoutPanel.Controls.Add(Me.DI_pion_3, 8, 4)
        Me.MainLayoutPanel.Controls.Add(Me.WH3, 9, 4)
        Me.MainLayoutPanel.Controls.Add(Me.WV3, 10, 4)
        Me.MainLayoutPanel.Controls.Add(Me.CHB_all3, 11, 4)
        Me.MainLayoutPanel.Controls.Add(Me.Button_O4, 0, 5)
        Me.MainLayoutPanel.Controls.Add(Me.Label_S4, 1, 5)
        Me.MainLayoutPanel.Controls.Add(Me.Button_K4, 2, 5)
        Me.MainLayoutPanel.Controls.Add(Me.Button_E4, 3, 5)
        Me.MainLayoutPanel.Controls.Add(Me.II_Zacznij_4, 4, 5)
        Me.MainLayoutPanel.Controls.Add(Me.II_Od_strony_4, 5, 5)
        Me.MainLayoutPanel.Controls.Add(Me.II_Do_strony_4, 6, 5)
        Me.MainLayoutPanel.Controls.Add(Me.DI_poziom_4, 7, 5)
        Me.MainLayoutPanel.Controls.Add(Me.DI_pion_4, 8, 5)
        Me.MainLayoutPanel.Controls.Add(Me.WH4, 9, 5)
        Me.MainLayoutPanel.Controls.Add(Me.WV4, 10, 5)
        Me.MainLayoutPanel.Controls.Add(Me.CHB_all4, 11, 5)
        Me.MainLayoutPanel.Controls.Add(Me.Button_O5, 0, 6)
        Me.MainLayoutPanel.Controls.Add(Me.Label_S5, 1, 6)
        Me.MainLayoutPanel.Controls.Add(Me.Button_K5, 2, 6)
        Me.MainLayoutPanel.Controls.Add(Me.Button_E5, 3, 6)
        Me.MainLayoutPanel.Controls.Add(Me.II_Zacznij_5, 4, 6)
        Me.MainLayoutPanel.Controls.Add(Me.II_Od_strony_5, 5, 6)
        Me.MainLayoutPanel.Controls.Add(Me.II_Do_strony_5, 6, 6)
        Me.MainLayoutPanel.Controls.Add(Me.DI_poziom_5, 7, 6)
        Me.MainLayoutPanel.Controls.Add(Me.DI_pion_5, 8, 6)
        Me.MainLayoutPanel.Controls.Add(Me.WH5, 9, 6)
        Me.MainLayoutPanel.Controls.Add(Me.WV5, 10, 6)
        Me.MainLayoutPanel.Controls.Add(Me.CHB_all5, 11, 6)
        Me.MainLayoutPanel.Controls.Add(Me.Button_O6, 0, 7)
        Me.MainLayoutPanel.Controls.Add(Me.Label_S6, 1, 7)
        Me.MainLayoutPanel.Controls.Add(Me.Button_K6, 2, 7)
        Me.MainLayoutPanel.Controls.Add(Me.Button_E6, 3, 7)
        Me.MainLayoutPanel.Controls.Add(Me.II_Zacznij_6, 4, 7)
        Me.MainLayoutPanel.Controls.Add(Me.II_Od_strony_6, 5, 7)
        Me.MainLayoutPanel.Controls.Add(Me.II_Do_strony_6, 6, 7)
        Me.MainLayoutPanel.Controls.Add(Me.DI_poziom_6, 7, 7)
        Me.MainLayoutPanel.Controls.Add(Me.DI_pion_6, 8, 7)
        Me.MainLayoutPanel.Controls.Add(Me.WH6, 9, 7)
        Me.MainLayoutPanel.Controls.Add(Me.WV6, 10, 7)
        Me.MainLayoutPanel.Controls.Add(Me.CHB_all6, 11, 7)
        Me.MainLayoutPanel.Controls.Add(Me.Button_O7, 0, 8)
        Me.MainLayoutPanel.Controls.Add(Me.Label_S7, 1, 8)
        Me.MainLayoutPanel.Controls.Add(Me.Button_K7, 2, 8)
        Me.MainLayoutPanel.Controls.Add(Me.Button_E7, 3, 8)
        Me.MainLayoutPanel.Controls.Add(Me.II_Zacznij_7, 4, 8)
        Me.MainLayoutPanel.Controls.Add(Me.II_Od_strony_7, 5, 8)
        Me.MainLayoutPanel.Controls.Add(Me.II_Do_strony_7, 6, 8)
        Me.MainLayoutPanel.Controls.Add(Me.DI_poziom_7, 7, 8)
        Me.MainLayoutPanel.Controls.Add(Me.DI_pion_7, 8, 8)
        Me.MainLayoutPanel.Controls.Add(Me.WH7, 9, 8)
        Me.MainLayoutPanel.Controls.Add(Me.WV7, 10, 8)
        Me.MainLayoutPanel.Controls.Add(Me.CHB_all7, 11, 8)
        Me.MainLayoutPanel.Controls.Add(Me.Button_O8, 0, 9)
        Me.MainLayoutPanel.Controls.Add(Me.Label_S8, 1, 9)
        Me.MainLayoutPanel.Controls.Add(Me.Button_K8, 2, 9)
        Me.MainLayoutPanel.Controls.Add(Me.Button_E8, 3, 9)
        Me.MainLayoutPanel.Controls.Add(Me.II_Zacznij_8, 4, 9)
        Me.MainLayoutPanel.Controls.Add(Me.II_Od_strony_8, 5, 9)
        Me.MainLayoutPanel.Controls.Add(Me.II_Do_strony_8, 6, 9)
        Me.MainLayoutPanel.Controls.Add(Me.DI_poziom_8, 7, 9)
        Me.MainLayoutPanel.Controls.Add(Me.DI_pion_8, 8, 9)
        Me.MainLayoutPanel.Controls.Add(Me.WH8, 9, 9)
        Me.MainLayoutPanel.Controls.Add(Me.WV8, 10, 9)
        Me.MainLayoutPanel.Controls.Add(Me.CHB_all8, 11, 9)
        Me.MainLayoutPanel.Controls.Add(Me.Button_O9, 0, 10)
        Me.MainLayoutPanel.Controls.Add(Me.Label_S9, 1, 10)
        Me.MainLayoutPanel.Controls.Add(Me.Button_K9, 2, 10)
        Me.MainLayoutPanel.Controls.Add(Me.Button_E9, 3, 10)
        Me.MainLayoutPanel.Controls.Add(Me.II_Zacznij_9, 4, 10)
        Me.MainLayoutPanel.Controls.Add(Me.II_Od_strony_9, 5, 10)
        Me.MainLayoutPanel.Controls.Add(Me.II_Do_strony_9, 6, 10)
        Me.MainLayoutPanel.Controls.Add(Me.DI_poziom_9, 7, 10)
        Me.MainLayoutPanel.Controls.Add(Me.DI_pion_9, 8, 10)
        Me.MainLayoutPanel.Controls.Add(Me.WH9, 9, 10)
        Me.MainLayoutPanel.Controls.Add(Me.CHB_all9, 11, 10)
        Me.GP_WlasneRozmiary.Controls.Add(Me.NUD_wysokosc_strony_NK)
        Me.GP_WlasneRozmiary.Controls.Add(New System.Windows.Forms.Label() With {.Text = "wysokosc strony NK", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.GP_WlasneRozmiary.Controls.Add(Me.NUD_szerokosc_strony_NK)
        Me.GP_WlasneRozmiary.Controls.Add(New System.Windows.Forms.Label() With {.Text = "szerokosc strony NK", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.GP_WlasneRozmiary.Controls.Add(Me.OrientationComboBox)
        Me.GP_WlasneRozmiary.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Orientation Combo Box", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.GP_WlasneRozmiary.Controls.Add(Me.PageSizeComboBox)
        Me.GP_WlasneRozmiary.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Page Size Combo Box", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Top, .Height = 16})
        Me.GP_WlasneRozmiary.Controls.Add(Me.SB_RozmiarStronyDefiniowany)
        Me.TLP_OpcjeNK.Controls.Add(Me.NUD_ilosc_stron_NK, 1, 0)
        Me.TLP_OpcjeNK.Controls.Add(New System.Windows.Forms.Label() With {.Text = "ilosc stron NK", .AutoSize = False, .Dock = System.Windows.Forms.DockStyle.Fill}, 0, 0)
        Me.TLP_OpcjeNK.Controls.Add(Me.lblIloscStron, 0, 1)
        Me.TLP_OpcjeNK.Controls.Add(Me.SB_SiatkaMM, 0, 2)
        Me.TLP_OpcjeNK.Controls.Add(Me.SB_Polacz, 0, 3)
        Me.TLP_OpcjeNK.Controls.Add(Me.ChB_Optymalizacja, 0, 4)
        Me.Panel_GoraNK.Controls.Add(Me.TLP_OpcjeNK)
        Me.Panel_GoraNK.Controls.Add(Me.GP_WlasneRozmiary)
        Me.TLP_PrzyciskiNK.Controls.Add(Me.ButtonX_Wykonaj, 0, 0)
        Me.TLP_PrzyciskiNK.Controls.Add(Me.ButtonX_WykonajTest, 1, 0)
        Me.TLP_PrzyciskiNK.Controls.Add(Me.ButtonX1, 2, 0)
        Me.TLP_PrzyciskiNK.Controls.Add(Me.ButtonX2, 3, 0)
        Me.TLP_PrzyciskiNK.Controls.Add(Me.ButtonX_Anuluj, 4, 0)
        Me.TLP_PrzyciskiNK.Controls.Add(Me.ProgressIndicator, 5, 0)
        Me.TLP_PrzyciskiNK.Controls.Add(Me.ProgressBar_Postep, 6, 0)
        For i As Integer = 1 To 12 : Me.MainLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8)) : Next
        Me.TLP_OpcjeNK.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50)) : Me.TLP_OpcjeNK.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50))
        Me.TLP_OpcjeNK.SetColumnSpan(Me.lblIloscStron, 2)
        Me.TLP_OpcjeNK.SetColumnSpan(Me.SB_SiatkaMM, 2)
        Me.TLP_OpcjeNK.SetColumnSpan(Me.SB_Polacz, 2)
        Me.TLP_OpcjeNK.SetColumnSpan(Me.ChB_Optymalizacja, 2)
        For i As Integer = 1 To 7 : Me.TLP_PrzyciskiNK.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14)) : Next
        Me.ClientSize = New System.Drawing.Size(1100, 620)
        Me.Text = "NakStary"
        Me.Name = "Dodatkowe_NakStary"
        Me.KeyPreview = True
        Me.Controls.Add(Me.MainLayoutPanel)
        Me.Controls.Add(Me.Panel_GoraNK)
        Me.Controls.Add(Me.TLP_PrzyciskiNK)
        Me.ResumeLayout(False)
    End Sub
End Class
End Namespace
