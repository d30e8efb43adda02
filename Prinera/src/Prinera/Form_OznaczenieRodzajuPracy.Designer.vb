Namespace Prinera
Partial Class Form_OznaczenieRodzajuPracy
    Inherits DevComponents.DotNetBar.Office2007Form

    'UWAGA: następująca procedura jest wymagana przez Projektanta formularzy systemu Windows
    'Możesz to modyfikować, używając Projektanta formularzy systemu Windows.  
    'Nie należy modyfikować za pomocą edytora kodu.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_OznaczenieRodzajuPracy))
        Me.btn_OK = New DevComponents.DotNetBar.ButtonX()
        Me.WorkTypeButton1 = New DevComponents.DotNetBar.ButtonX()
        Me.WorkTypeButton2 = New DevComponents.DotNetBar.ButtonX()
        Me.WorkTypeButton3 = New DevComponents.DotNetBar.ButtonX()
        Me.WorkTypeButton4 = New DevComponents.DotNetBar.ButtonX()
        Me.WorkTypeButton5 = New DevComponents.DotNetBar.ButtonX()
        Me.WorkTypeButton6 = New DevComponents.DotNetBar.ButtonX()
        Me.WorkTypeButton7 = New DevComponents.DotNetBar.ButtonX()
        Me.WorkTypeButton8 = New DevComponents.DotNetBar.ButtonX()
        Me.WorkTypeButton9 = New DevComponents.DotNetBar.ButtonX()
        Me.WorkTypeButton10 = New DevComponents.DotNetBar.ButtonX()
        Me.WorkTypeButton11 = New DevComponents.DotNetBar.ButtonX()
        Me.WorkTypeButton12 = New DevComponents.DotNetBar.ButtonX()
        Me.WorkTypeButton13 = New DevComponents.DotNetBar.ButtonX()
        Me.WorkTypeButton14 = New DevComponents.DotNetBar.ButtonX()
        Me.WorkTypeButton15 = New DevComponents.DotNetBar.ButtonX()
        Me.WorkTypeButton16 = New DevComponents.DotNetBar.ButtonX()
        Me.WorkTypeButton17 = New DevComponents.DotNetBar.ButtonX()
        Me.WorkTypeButton18 = New DevComponents.DotNetBar.ButtonX()
        Me.WorkTypeButton19 = New DevComponents.DotNetBar.ButtonX()
        Me.WorkTypeButton20 = New DevComponents.DotNetBar.ButtonX()
        Me.WorkTypeButton21 = New DevComponents.DotNetBar.ButtonX()
        Me.WorkTypeButton22 = New DevComponents.DotNetBar.ButtonX()
        Me.WorkTypeButton23 = New DevComponents.DotNetBar.ButtonX()
        Me.WorkTypeButton24 = New DevComponents.DotNetBar.ButtonX()
        Me.WorkTypeButton25 = New DevComponents.DotNetBar.ButtonX()
        Me.WorkTypeButton26 = New DevComponents.DotNetBar.ButtonX()
        Me.WorkTypeButton27 = New DevComponents.DotNetBar.ButtonX()
        Me.WorkTypeButton28 = New DevComponents.DotNetBar.ButtonX()
        Me.WorkTypeButton29 = New DevComponents.DotNetBar.ButtonX()
        Me.WorkTypeButton30 = New DevComponents.DotNetBar.ButtonX()
        Me.WorkTypeButton31 = New DevComponents.DotNetBar.ButtonX()
        Me.WorkTypeButton32 = New DevComponents.DotNetBar.ButtonX()
        Me.WorkTypeButton33 = New DevComponents.DotNetBar.ButtonX()
        Me.WorkTypeButton34 = New DevComponents.DotNetBar.ButtonX()
        Me.WorkTypeButton35 = New DevComponents.DotNetBar.ButtonX()
        Me.WorkTypeButton36 = New DevComponents.DotNetBar.ButtonX()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.ChoiceButton01 = New DevComponents.DotNetBar.ButtonX()
        Me.ChoiceButton02 = New DevComponents.DotNetBar.ButtonX()
        Me.ChoiceButton03 = New DevComponents.DotNetBar.ButtonX()
        Me.ChoiceButton04 = New DevComponents.DotNetBar.ButtonX()
        Me.ChoiceButton05 = New DevComponents.DotNetBar.ButtonX()
        Me.ChoiceButton06 = New DevComponents.DotNetBar.ButtonX()
        Me.ChoiceButton07 = New DevComponents.DotNetBar.ButtonX()
        Me.ChoiceButton08 = New DevComponents.DotNetBar.ButtonX()
        Me.ChoiceButton09 = New DevComponents.DotNetBar.ButtonX()
        Me.ChoiceButton10 = New DevComponents.DotNetBar.ButtonX()
        Me.ChoiceButton11 = New DevComponents.DotNetBar.ButtonX()
        Me.ChoiceButton12 = New DevComponents.DotNetBar.ButtonX()
        Me.ChoiceButton13 = New DevComponents.DotNetBar.ButtonX()
        Me.ChoiceButton14 = New DevComponents.DotNetBar.ButtonX()
        Me.ChoiceButton15 = New DevComponents.DotNetBar.ButtonX()
        Me.ChoiceButton16 = New DevComponents.DotNetBar.ButtonX()
        Me.ChoiceButton17 = New DevComponents.DotNetBar.ButtonX()
        Me.ChoiceButton18 = New DevComponents.DotNetBar.ButtonX()
        Me.ChoiceButton19 = New DevComponents.DotNetBar.ButtonX()
        Me.ChoiceButton20 = New DevComponents.DotNetBar.ButtonX()
        Me.ChoiceButton21 = New DevComponents.DotNetBar.ButtonX()
        Me.ChoiceButton22 = New DevComponents.DotNetBar.ButtonX()
        Me.ChoiceButton23 = New DevComponents.DotNetBar.ButtonX()
        Me.ChoiceButton24 = New DevComponents.DotNetBar.ButtonX()
        Me.ChoiceButton25 = New DevComponents.DotNetBar.ButtonX()
        Me.ChoiceButton26 = New DevComponents.DotNetBar.ButtonX()
        Me.ChoiceButton27 = New DevComponents.DotNetBar.ButtonX()
        Me.ChoiceButton28 = New DevComponents.DotNetBar.ButtonX()
        Me.ChoiceButton29 = New DevComponents.DotNetBar.ButtonX()
        Me.ChoiceButton30 = New DevComponents.DotNetBar.ButtonX()
        Me.ChoiceButton31 = New DevComponents.DotNetBar.ButtonX()
        Me.ChoiceButton32 = New DevComponents.DotNetBar.ButtonX()
        Me.ChoiceButton33 = New DevComponents.DotNetBar.ButtonX()
        Me.ChoiceButton34 = New DevComponents.DotNetBar.ButtonX()
        Me.ChoiceButton35 = New DevComponents.DotNetBar.ButtonX()
        Me.ChoiceButton36 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.GroupPanel1.SuspendLayout()
        Me.GroupPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_OK
        '
        Me.btn_OK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_OK.BackColor = System.Drawing.Color.Transparent
        Me.btn_OK.Checked = True
        Me.btn_OK.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_OK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btn_OK, "btn_OK")
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'WorkTypeButton1
        '
        Me.WorkTypeButton1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.WorkTypeButton1.AntiAlias = True
        Me.WorkTypeButton1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.WorkTypeButton1.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.WorkTypeButton1, "BAN")
        Me.WorkTypeButton1.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.WorkTypeButton1.Name = "BAN"
        Me.WorkTypeButton1.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.WorkTypeButton1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'WorkTypeButton2
        '
        Me.WorkTypeButton2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.WorkTypeButton2.AntiAlias = True
        Me.WorkTypeButton2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.WorkTypeButton2.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.WorkTypeButton2, "BBN")
        Me.WorkTypeButton2.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.WorkTypeButton2.Name = "BBN"
        Me.WorkTypeButton2.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.WorkTypeButton2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'WorkTypeButton3
        '
        Me.WorkTypeButton3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.WorkTypeButton3.AntiAlias = True
        Me.WorkTypeButton3.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.WorkTypeButton3.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.WorkTypeButton3, "BCN")
        Me.WorkTypeButton3.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.WorkTypeButton3.Name = "BCN"
        Me.WorkTypeButton3.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.WorkTypeButton3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'WorkTypeButton4
        '
        Me.WorkTypeButton4.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.WorkTypeButton4.AntiAlias = True
        Me.WorkTypeButton4.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.WorkTypeButton4.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.WorkTypeButton4, "BDN")
        Me.WorkTypeButton4.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.WorkTypeButton4.Name = "BDN"
        Me.WorkTypeButton4.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.WorkTypeButton4.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'WorkTypeButton5
        '
        Me.WorkTypeButton5.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.WorkTypeButton5.AntiAlias = True
        Me.WorkTypeButton5.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.WorkTypeButton5.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.WorkTypeButton5, "BEN")
        Me.WorkTypeButton5.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.WorkTypeButton5.Name = "BEN"
        Me.WorkTypeButton5.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.WorkTypeButton5.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'WorkTypeButton6
        '
        Me.WorkTypeButton6.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.WorkTypeButton6.AntiAlias = True
        Me.WorkTypeButton6.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.WorkTypeButton6.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.WorkTypeButton6, "BJN")
        Me.WorkTypeButton6.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.WorkTypeButton6.Name = "BJN"
        Me.WorkTypeButton6.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.WorkTypeButton6.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'WorkTypeButton7
        '
        Me.WorkTypeButton7.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.WorkTypeButton7.AntiAlias = True
        Me.WorkTypeButton7.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.WorkTypeButton7.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.WorkTypeButton7, "BIN")
        Me.WorkTypeButton7.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.WorkTypeButton7.Name = "BIN"
        Me.WorkTypeButton7.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.WorkTypeButton7.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'WorkTypeButton8
        '
        Me.WorkTypeButton8.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.WorkTypeButton8.AntiAlias = True
        Me.WorkTypeButton8.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.WorkTypeButton8.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.WorkTypeButton8, "BHN")
        Me.WorkTypeButton8.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.WorkTypeButton8.Name = "BHN"
        Me.WorkTypeButton8.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.WorkTypeButton8.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'WorkTypeButton9
        '
        Me.WorkTypeButton9.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.WorkTypeButton9.AntiAlias = True
        Me.WorkTypeButton9.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.WorkTypeButton9.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.WorkTypeButton9, "BGN")
        Me.WorkTypeButton9.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.WorkTypeButton9.Name = "BGN"
        Me.WorkTypeButton9.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.WorkTypeButton9.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'WorkTypeButton10
        '
        Me.WorkTypeButton10.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.WorkTypeButton10.AntiAlias = True
        Me.WorkTypeButton10.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.WorkTypeButton10.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.WorkTypeButton10, "BFN")
        Me.WorkTypeButton10.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.WorkTypeButton10.Name = "BFN"
        Me.WorkTypeButton10.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.WorkTypeButton10.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'WorkTypeButton11
        '
        Me.WorkTypeButton11.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.WorkTypeButton11.AntiAlias = True
        Me.WorkTypeButton11.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.WorkTypeButton11.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.WorkTypeButton11, "BON")
        Me.WorkTypeButton11.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.WorkTypeButton11.Name = "BON"
        Me.WorkTypeButton11.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.WorkTypeButton11.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'WorkTypeButton12
        '
        Me.WorkTypeButton12.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.WorkTypeButton12.AntiAlias = True
        Me.WorkTypeButton12.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.WorkTypeButton12.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.WorkTypeButton12, "BNN")
        Me.WorkTypeButton12.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.WorkTypeButton12.Name = "BNN"
        Me.WorkTypeButton12.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.WorkTypeButton12.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'WorkTypeButton13
        '
        Me.WorkTypeButton13.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.WorkTypeButton13.AntiAlias = True
        Me.WorkTypeButton13.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.WorkTypeButton13.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.WorkTypeButton13, "BMN")
        Me.WorkTypeButton13.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.WorkTypeButton13.Name = "BMN"
        Me.WorkTypeButton13.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.WorkTypeButton13.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'WorkTypeButton14
        '
        Me.WorkTypeButton14.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.WorkTypeButton14.AntiAlias = True
        Me.WorkTypeButton14.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.WorkTypeButton14.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.WorkTypeButton14, "BLN")
        Me.WorkTypeButton14.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.WorkTypeButton14.Name = "BLN"
        Me.WorkTypeButton14.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.WorkTypeButton14.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'WorkTypeButton15
        '
        Me.WorkTypeButton15.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.WorkTypeButton15.AntiAlias = True
        Me.WorkTypeButton15.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.WorkTypeButton15.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.WorkTypeButton15, "BKN")
        Me.WorkTypeButton15.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.WorkTypeButton15.Name = "BKN"
        Me.WorkTypeButton15.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.WorkTypeButton15.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'WorkTypeButton16
        '
        Me.WorkTypeButton16.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.WorkTypeButton16.AntiAlias = True
        Me.WorkTypeButton16.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.WorkTypeButton16.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.WorkTypeButton16, "BTN")
        Me.WorkTypeButton16.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.WorkTypeButton16.Name = "BTN"
        Me.WorkTypeButton16.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.WorkTypeButton16.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'WorkTypeButton17
        '
        Me.WorkTypeButton17.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.WorkTypeButton17.AntiAlias = True
        Me.WorkTypeButton17.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.WorkTypeButton17.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.WorkTypeButton17, "BSN")
        Me.WorkTypeButton17.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.WorkTypeButton17.Name = "BSN"
        Me.WorkTypeButton17.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.WorkTypeButton17.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'WorkTypeButton18
        '
        Me.WorkTypeButton18.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.WorkTypeButton18.AntiAlias = True
        Me.WorkTypeButton18.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.WorkTypeButton18.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.WorkTypeButton18, "BRN")
        Me.WorkTypeButton18.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.WorkTypeButton18.Name = "BRN"
        Me.WorkTypeButton18.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.WorkTypeButton18.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'WorkTypeButton19
        '
        Me.WorkTypeButton19.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.WorkTypeButton19.AntiAlias = True
        Me.WorkTypeButton19.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.WorkTypeButton19.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.WorkTypeButton19, "BQN")
        Me.WorkTypeButton19.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.WorkTypeButton19.Name = "BQN"
        Me.WorkTypeButton19.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.WorkTypeButton19.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'WorkTypeButton20
        '
        Me.WorkTypeButton20.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.WorkTypeButton20.AntiAlias = True
        Me.WorkTypeButton20.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.WorkTypeButton20.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.WorkTypeButton20, "BPN")
        Me.WorkTypeButton20.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.WorkTypeButton20.Name = "BPN"
        Me.WorkTypeButton20.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.WorkTypeButton20.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'WorkTypeButton21
        '
        Me.WorkTypeButton21.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.WorkTypeButton21.AntiAlias = True
        Me.WorkTypeButton21.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.WorkTypeButton21.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.WorkTypeButton21, "BYN")
        Me.WorkTypeButton21.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.WorkTypeButton21.Name = "BYN"
        Me.WorkTypeButton21.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.WorkTypeButton21.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'WorkTypeButton22
        '
        Me.WorkTypeButton22.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.WorkTypeButton22.AntiAlias = True
        Me.WorkTypeButton22.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.WorkTypeButton22.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.WorkTypeButton22, "BXN")
        Me.WorkTypeButton22.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.WorkTypeButton22.Name = "BXN"
        Me.WorkTypeButton22.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.WorkTypeButton22.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'WorkTypeButton23
        '
        Me.WorkTypeButton23.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.WorkTypeButton23.AntiAlias = True
        Me.WorkTypeButton23.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.WorkTypeButton23.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.WorkTypeButton23, "BWN")
        Me.WorkTypeButton23.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.WorkTypeButton23.Name = "BWN"
        Me.WorkTypeButton23.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.WorkTypeButton23.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'WorkTypeButton24
        '
        Me.WorkTypeButton24.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.WorkTypeButton24.AntiAlias = True
        Me.WorkTypeButton24.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.WorkTypeButton24.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.WorkTypeButton24, "BVN")
        Me.WorkTypeButton24.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.WorkTypeButton24.Name = "BVN"
        Me.WorkTypeButton24.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.WorkTypeButton24.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'WorkTypeButton25
        '
        Me.WorkTypeButton25.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.WorkTypeButton25.AntiAlias = True
        Me.WorkTypeButton25.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.WorkTypeButton25.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.WorkTypeButton25, "BUN")
        Me.WorkTypeButton25.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.WorkTypeButton25.Name = "BUN"
        Me.WorkTypeButton25.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.WorkTypeButton25.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'WorkTypeButton26
        '
        Me.WorkTypeButton26.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.WorkTypeButton26.AntiAlias = True
        Me.WorkTypeButton26.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.WorkTypeButton26.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.WorkTypeButton26, "B4N")
        Me.WorkTypeButton26.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.WorkTypeButton26.Name = "B4N"
        Me.WorkTypeButton26.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.WorkTypeButton26.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'WorkTypeButton27
        '
        Me.WorkTypeButton27.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.WorkTypeButton27.AntiAlias = True
        Me.WorkTypeButton27.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.WorkTypeButton27.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.WorkTypeButton27, "B3N")
        Me.WorkTypeButton27.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.WorkTypeButton27.Name = "B3N"
        Me.WorkTypeButton27.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.WorkTypeButton27.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'WorkTypeButton28
        '
        Me.WorkTypeButton28.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.WorkTypeButton28.AntiAlias = True
        Me.WorkTypeButton28.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.WorkTypeButton28.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.WorkTypeButton28, "B2N")
        Me.WorkTypeButton28.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.WorkTypeButton28.Name = "B2N"
        Me.WorkTypeButton28.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.WorkTypeButton28.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'WorkTypeButton29
        '
        Me.WorkTypeButton29.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.WorkTypeButton29.AntiAlias = True
        Me.WorkTypeButton29.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.WorkTypeButton29.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.WorkTypeButton29, "B1N")
        Me.WorkTypeButton29.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.WorkTypeButton29.Name = "B1N"
        Me.WorkTypeButton29.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.WorkTypeButton29.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'WorkTypeButton30
        '
        Me.WorkTypeButton30.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.WorkTypeButton30.AntiAlias = True
        Me.WorkTypeButton30.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.WorkTypeButton30.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.WorkTypeButton30, "BZN")
        Me.WorkTypeButton30.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.WorkTypeButton30.Name = "BZN"
        Me.WorkTypeButton30.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.WorkTypeButton30.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'WorkTypeButton31
        '
        Me.WorkTypeButton31.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.WorkTypeButton31.AntiAlias = True
        Me.WorkTypeButton31.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.WorkTypeButton31.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.WorkTypeButton31, "B9N")
        Me.WorkTypeButton31.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.WorkTypeButton31.Name = "B9N"
        Me.WorkTypeButton31.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.WorkTypeButton31.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'WorkTypeButton32
        '
        Me.WorkTypeButton32.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.WorkTypeButton32.AntiAlias = True
        Me.WorkTypeButton32.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.WorkTypeButton32.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.WorkTypeButton32, "B8N")
        Me.WorkTypeButton32.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.WorkTypeButton32.Name = "B8N"
        Me.WorkTypeButton32.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.WorkTypeButton32.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'WorkTypeButton33
        '
        Me.WorkTypeButton33.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.WorkTypeButton33.AntiAlias = True
        Me.WorkTypeButton33.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.WorkTypeButton33.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.WorkTypeButton33, "B7N")
        Me.WorkTypeButton33.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.WorkTypeButton33.Name = "B7N"
        Me.WorkTypeButton33.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.WorkTypeButton33.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'WorkTypeButton34
        '
        Me.WorkTypeButton34.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.WorkTypeButton34.AntiAlias = True
        Me.WorkTypeButton34.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.WorkTypeButton34.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.WorkTypeButton34, "B6N")
        Me.WorkTypeButton34.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.WorkTypeButton34.Name = "B6N"
        Me.WorkTypeButton34.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.WorkTypeButton34.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'WorkTypeButton35
        '
        Me.WorkTypeButton35.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.WorkTypeButton35.AntiAlias = True
        Me.WorkTypeButton35.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.WorkTypeButton35.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.WorkTypeButton35, "B5N")
        Me.WorkTypeButton35.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.WorkTypeButton35.Name = "B5N"
        Me.WorkTypeButton35.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.WorkTypeButton35.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'WorkTypeButton36
        '
        Me.WorkTypeButton36.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.WorkTypeButton36.AntiAlias = True
        Me.WorkTypeButton36.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.WorkTypeButton36.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.WorkTypeButton36, "B0N")
        Me.WorkTypeButton36.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.WorkTypeButton36.Name = "B0N"
        Me.WorkTypeButton36.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.WorkTypeButton36.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'GroupPanel1
        '
        Me.GroupPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        '
        '
        '
        Me.GroupPanel1.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel1.Controls.Add(Me.WorkTypeButton1)
        Me.GroupPanel1.Controls.Add(Me.WorkTypeButton2)
        Me.GroupPanel1.Controls.Add(Me.WorkTypeButton3)
        Me.GroupPanel1.Controls.Add(Me.WorkTypeButton4)
        Me.GroupPanel1.Controls.Add(Me.WorkTypeButton5)
        Me.GroupPanel1.Controls.Add(Me.WorkTypeButton10)
        Me.GroupPanel1.Controls.Add(Me.WorkTypeButton9)
        Me.GroupPanel1.Controls.Add(Me.WorkTypeButton8)
        Me.GroupPanel1.Controls.Add(Me.WorkTypeButton7)
        Me.GroupPanel1.Controls.Add(Me.WorkTypeButton6)
        Me.GroupPanel1.Controls.Add(Me.WorkTypeButton15)
        Me.GroupPanel1.Controls.Add(Me.WorkTypeButton14)
        Me.GroupPanel1.Controls.Add(Me.WorkTypeButton13)
        Me.GroupPanel1.Controls.Add(Me.WorkTypeButton12)
        Me.GroupPanel1.Controls.Add(Me.WorkTypeButton11)
        Me.GroupPanel1.Controls.Add(Me.WorkTypeButton20)
        Me.GroupPanel1.Controls.Add(Me.WorkTypeButton19)
        Me.GroupPanel1.Controls.Add(Me.WorkTypeButton18)
        Me.GroupPanel1.Controls.Add(Me.WorkTypeButton17)
        Me.GroupPanel1.Controls.Add(Me.WorkTypeButton16)
        Me.GroupPanel1.Controls.Add(Me.WorkTypeButton25)
        Me.GroupPanel1.Controls.Add(Me.WorkTypeButton24)
        Me.GroupPanel1.Controls.Add(Me.WorkTypeButton23)
        Me.GroupPanel1.Controls.Add(Me.WorkTypeButton22)
        Me.GroupPanel1.Controls.Add(Me.WorkTypeButton21)
        Me.GroupPanel1.Controls.Add(Me.WorkTypeButton30)
        Me.GroupPanel1.Controls.Add(Me.WorkTypeButton29)
        Me.GroupPanel1.Controls.Add(Me.WorkTypeButton28)
        Me.GroupPanel1.Controls.Add(Me.WorkTypeButton27)
        Me.GroupPanel1.Controls.Add(Me.WorkTypeButton26)
        Me.GroupPanel1.Controls.Add(Me.WorkTypeButton35)
        Me.GroupPanel1.Controls.Add(Me.WorkTypeButton34)
        Me.GroupPanel1.Controls.Add(Me.WorkTypeButton33)
        Me.GroupPanel1.Controls.Add(Me.WorkTypeButton32)
        Me.GroupPanel1.Controls.Add(Me.WorkTypeButton31)
        Me.GroupPanel1.Controls.Add(Me.WorkTypeButton36)
        Me.GroupPanel1.DisabledBackColor = System.Drawing.Color.Empty
        Me.GroupPanel1.DrawTitleBox = False
        resources.ApplyResources(Me.GroupPanel1, "GroupPanel1")
        Me.GroupPanel1.Name = "GroupPanel1"
        '
        '
        '
        Me.GroupPanel1.Style.BackColorGradientAngle = 90
        Me.GroupPanel1.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderBottomWidth = 1
        Me.GroupPanel1.Style.BorderColor = System.Drawing.Color.Gray
        Me.GroupPanel1.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderLeftWidth = 1
        Me.GroupPanel1.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderRightWidth = 1
        Me.GroupPanel1.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderTopWidth = 1
        Me.GroupPanel1.Style.CornerDiameter = 4
        Me.GroupPanel1.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel1.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel1.Style.TextColor = System.Drawing.Color.Gray
        Me.GroupPanel1.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel1.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        '
        '
        '
        Me.GroupPanel1.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        '
        'GroupPanel2
        '
        Me.GroupPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        '
        '
        '
        Me.GroupPanel2.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel2.Controls.Add(Me.ChoiceButton01)
        Me.GroupPanel2.Controls.Add(Me.ChoiceButton02)
        Me.GroupPanel2.Controls.Add(Me.ChoiceButton03)
        Me.GroupPanel2.Controls.Add(Me.ChoiceButton04)
        Me.GroupPanel2.Controls.Add(Me.ChoiceButton05)
        Me.GroupPanel2.Controls.Add(Me.ChoiceButton06)
        Me.GroupPanel2.Controls.Add(Me.ChoiceButton07)
        Me.GroupPanel2.Controls.Add(Me.ChoiceButton08)
        Me.GroupPanel2.Controls.Add(Me.ChoiceButton09)
        Me.GroupPanel2.Controls.Add(Me.ChoiceButton10)
        Me.GroupPanel2.Controls.Add(Me.ChoiceButton11)
        Me.GroupPanel2.Controls.Add(Me.ChoiceButton12)
        Me.GroupPanel2.Controls.Add(Me.ChoiceButton13)
        Me.GroupPanel2.Controls.Add(Me.ChoiceButton14)
        Me.GroupPanel2.Controls.Add(Me.ChoiceButton15)
        Me.GroupPanel2.Controls.Add(Me.ChoiceButton16)
        Me.GroupPanel2.Controls.Add(Me.ChoiceButton17)
        Me.GroupPanel2.Controls.Add(Me.ChoiceButton18)
        Me.GroupPanel2.Controls.Add(Me.ChoiceButton19)
        Me.GroupPanel2.Controls.Add(Me.ChoiceButton20)
        Me.GroupPanel2.Controls.Add(Me.ChoiceButton21)
        Me.GroupPanel2.Controls.Add(Me.ChoiceButton22)
        Me.GroupPanel2.Controls.Add(Me.ChoiceButton23)
        Me.GroupPanel2.Controls.Add(Me.ChoiceButton24)
        Me.GroupPanel2.Controls.Add(Me.ChoiceButton25)
        Me.GroupPanel2.Controls.Add(Me.ChoiceButton26)
        Me.GroupPanel2.Controls.Add(Me.ChoiceButton27)
        Me.GroupPanel2.Controls.Add(Me.ChoiceButton28)
        Me.GroupPanel2.Controls.Add(Me.ChoiceButton29)
        Me.GroupPanel2.Controls.Add(Me.ChoiceButton30)
        Me.GroupPanel2.Controls.Add(Me.ChoiceButton31)
        Me.GroupPanel2.Controls.Add(Me.ChoiceButton32)
        Me.GroupPanel2.Controls.Add(Me.ChoiceButton33)
        Me.GroupPanel2.Controls.Add(Me.ChoiceButton34)
        Me.GroupPanel2.Controls.Add(Me.ChoiceButton35)
        Me.GroupPanel2.Controls.Add(Me.ChoiceButton36)
        Me.GroupPanel2.DisabledBackColor = System.Drawing.Color.Empty
        Me.GroupPanel2.DrawTitleBox = False
        resources.ApplyResources(Me.GroupPanel2, "GroupPanel2")
        Me.GroupPanel2.Name = "GroupPanel2"
        '
        '
        '
        Me.GroupPanel2.Style.BackColorGradientAngle = 90
        Me.GroupPanel2.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderBottomWidth = 1
        Me.GroupPanel2.Style.BorderColor = System.Drawing.Color.Gray
        Me.GroupPanel2.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderLeftWidth = 1
        Me.GroupPanel2.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderRightWidth = 1
        Me.GroupPanel2.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderTopWidth = 1
        Me.GroupPanel2.Style.CornerDiameter = 4
        Me.GroupPanel2.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel2.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel2.Style.TextColor = System.Drawing.Color.Gray
        Me.GroupPanel2.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel2.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        '
        '
        '
        Me.GroupPanel2.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel2.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        '
        'ChoiceButton01
        '
        Me.ChoiceButton01.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ChoiceButton01.AntiAlias = True
        Me.ChoiceButton01.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ChoiceButton01.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ChoiceButton01, "BAO")
        Me.ChoiceButton01.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.ChoiceButton01.Name = "BAO"
        Me.ChoiceButton01.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ChoiceButton01.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'ChoiceButton02
        '
        Me.ChoiceButton02.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ChoiceButton02.AntiAlias = True
        Me.ChoiceButton02.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ChoiceButton02.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ChoiceButton02, "BBO")
        Me.ChoiceButton02.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.ChoiceButton02.Name = "BBO"
        Me.ChoiceButton02.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ChoiceButton02.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'ChoiceButton03
        '
        Me.ChoiceButton03.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ChoiceButton03.AntiAlias = True
        Me.ChoiceButton03.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ChoiceButton03.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ChoiceButton03, "BCO")
        Me.ChoiceButton03.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.ChoiceButton03.Name = "BCO"
        Me.ChoiceButton03.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ChoiceButton03.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'ChoiceButton04
        '
        Me.ChoiceButton04.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ChoiceButton04.AntiAlias = True
        Me.ChoiceButton04.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ChoiceButton04.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ChoiceButton04, "BDO")
        Me.ChoiceButton04.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.ChoiceButton04.Name = "BDO"
        Me.ChoiceButton04.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ChoiceButton04.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'ChoiceButton05
        '
        Me.ChoiceButton05.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ChoiceButton05.AntiAlias = True
        Me.ChoiceButton05.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ChoiceButton05.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ChoiceButton05, "BEO")
        Me.ChoiceButton05.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.ChoiceButton05.Name = "BEO"
        Me.ChoiceButton05.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ChoiceButton05.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'ChoiceButton06
        '
        Me.ChoiceButton06.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ChoiceButton06.AntiAlias = True
        Me.ChoiceButton06.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ChoiceButton06.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ChoiceButton06, "BFO")
        Me.ChoiceButton06.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.ChoiceButton06.Name = "BFO"
        Me.ChoiceButton06.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ChoiceButton06.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'ChoiceButton07
        '
        Me.ChoiceButton07.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ChoiceButton07.AntiAlias = True
        Me.ChoiceButton07.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ChoiceButton07.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ChoiceButton07, "BGO")
        Me.ChoiceButton07.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.ChoiceButton07.Name = "BGO"
        Me.ChoiceButton07.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ChoiceButton07.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'ChoiceButton08
        '
        Me.ChoiceButton08.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ChoiceButton08.AntiAlias = True
        Me.ChoiceButton08.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ChoiceButton08.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ChoiceButton08, "BHO")
        Me.ChoiceButton08.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.ChoiceButton08.Name = "BHO"
        Me.ChoiceButton08.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ChoiceButton08.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'ChoiceButton09
        '
        Me.ChoiceButton09.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ChoiceButton09.AntiAlias = True
        Me.ChoiceButton09.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ChoiceButton09.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ChoiceButton09, "BIO")
        Me.ChoiceButton09.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.ChoiceButton09.Name = "BIO"
        Me.ChoiceButton09.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ChoiceButton09.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'ChoiceButton10
        '
        Me.ChoiceButton10.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ChoiceButton10.AntiAlias = True
        Me.ChoiceButton10.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ChoiceButton10.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ChoiceButton10, "BJO")
        Me.ChoiceButton10.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.ChoiceButton10.Name = "BJO"
        Me.ChoiceButton10.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ChoiceButton10.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'ChoiceButton11
        '
        Me.ChoiceButton11.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ChoiceButton11.AntiAlias = True
        Me.ChoiceButton11.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ChoiceButton11.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ChoiceButton11, "BKO")
        Me.ChoiceButton11.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.ChoiceButton11.Name = "BKO"
        Me.ChoiceButton11.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ChoiceButton11.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'ChoiceButton12
        '
        Me.ChoiceButton12.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ChoiceButton12.AntiAlias = True
        Me.ChoiceButton12.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ChoiceButton12.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ChoiceButton12, "BLO")
        Me.ChoiceButton12.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.ChoiceButton12.Name = "BLO"
        Me.ChoiceButton12.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ChoiceButton12.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'ChoiceButton13
        '
        Me.ChoiceButton13.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ChoiceButton13.AntiAlias = True
        Me.ChoiceButton13.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ChoiceButton13.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ChoiceButton13, "BMO")
        Me.ChoiceButton13.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.ChoiceButton13.Name = "BMO"
        Me.ChoiceButton13.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ChoiceButton13.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'ChoiceButton14
        '
        Me.ChoiceButton14.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ChoiceButton14.AntiAlias = True
        Me.ChoiceButton14.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ChoiceButton14.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ChoiceButton14, "BNO")
        Me.ChoiceButton14.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.ChoiceButton14.Name = "BNO"
        Me.ChoiceButton14.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ChoiceButton14.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'ChoiceButton15
        '
        Me.ChoiceButton15.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ChoiceButton15.AntiAlias = True
        Me.ChoiceButton15.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ChoiceButton15.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ChoiceButton15, "BOO")
        Me.ChoiceButton15.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.ChoiceButton15.Name = "BOO"
        Me.ChoiceButton15.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ChoiceButton15.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'ChoiceButton16
        '
        Me.ChoiceButton16.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ChoiceButton16.AntiAlias = True
        Me.ChoiceButton16.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ChoiceButton16.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ChoiceButton16, "BPO")
        Me.ChoiceButton16.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.ChoiceButton16.Name = "BPO"
        Me.ChoiceButton16.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ChoiceButton16.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'ChoiceButton17
        '
        Me.ChoiceButton17.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ChoiceButton17.AntiAlias = True
        Me.ChoiceButton17.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ChoiceButton17.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ChoiceButton17, "BQO")
        Me.ChoiceButton17.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.ChoiceButton17.Name = "BQO"
        Me.ChoiceButton17.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ChoiceButton17.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'ChoiceButton18
        '
        Me.ChoiceButton18.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ChoiceButton18.AntiAlias = True
        Me.ChoiceButton18.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ChoiceButton18.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ChoiceButton18, "BRO")
        Me.ChoiceButton18.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.ChoiceButton18.Name = "BRO"
        Me.ChoiceButton18.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ChoiceButton18.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'ChoiceButton19
        '
        Me.ChoiceButton19.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ChoiceButton19.AntiAlias = True
        Me.ChoiceButton19.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ChoiceButton19.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ChoiceButton19, "BSO")
        Me.ChoiceButton19.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.ChoiceButton19.Name = "BSO"
        Me.ChoiceButton19.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ChoiceButton19.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'ChoiceButton20
        '
        Me.ChoiceButton20.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ChoiceButton20.AntiAlias = True
        Me.ChoiceButton20.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ChoiceButton20.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ChoiceButton20, "BTO")
        Me.ChoiceButton20.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.ChoiceButton20.Name = "BTO"
        Me.ChoiceButton20.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ChoiceButton20.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'ChoiceButton21
        '
        Me.ChoiceButton21.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ChoiceButton21.AntiAlias = True
        Me.ChoiceButton21.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ChoiceButton21.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ChoiceButton21, "BUO")
        Me.ChoiceButton21.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.ChoiceButton21.Name = "BUO"
        Me.ChoiceButton21.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ChoiceButton21.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'ChoiceButton22
        '
        Me.ChoiceButton22.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ChoiceButton22.AntiAlias = True
        Me.ChoiceButton22.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ChoiceButton22.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ChoiceButton22, "BVO")
        Me.ChoiceButton22.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.ChoiceButton22.Name = "BVO"
        Me.ChoiceButton22.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ChoiceButton22.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'ChoiceButton23
        '
        Me.ChoiceButton23.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ChoiceButton23.AntiAlias = True
        Me.ChoiceButton23.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ChoiceButton23.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ChoiceButton23, "BWO")
        Me.ChoiceButton23.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.ChoiceButton23.Name = "BWO"
        Me.ChoiceButton23.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ChoiceButton23.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'ChoiceButton24
        '
        Me.ChoiceButton24.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ChoiceButton24.AntiAlias = True
        Me.ChoiceButton24.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ChoiceButton24.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ChoiceButton24, "BXO")
        Me.ChoiceButton24.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.ChoiceButton24.Name = "BXO"
        Me.ChoiceButton24.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ChoiceButton24.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'ChoiceButton25
        '
        Me.ChoiceButton25.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ChoiceButton25.AntiAlias = True
        Me.ChoiceButton25.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ChoiceButton25.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ChoiceButton25, "BYO")
        Me.ChoiceButton25.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.ChoiceButton25.Name = "BYO"
        Me.ChoiceButton25.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ChoiceButton25.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'ChoiceButton26
        '
        Me.ChoiceButton26.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ChoiceButton26.AntiAlias = True
        Me.ChoiceButton26.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ChoiceButton26.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ChoiceButton26, "BZO")
        Me.ChoiceButton26.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.ChoiceButton26.Name = "BZO"
        Me.ChoiceButton26.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ChoiceButton26.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'ChoiceButton27
        '
        Me.ChoiceButton27.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ChoiceButton27.AntiAlias = True
        Me.ChoiceButton27.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ChoiceButton27.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ChoiceButton27, "B1O")
        Me.ChoiceButton27.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.ChoiceButton27.Name = "B1O"
        Me.ChoiceButton27.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ChoiceButton27.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'ChoiceButton28
        '
        Me.ChoiceButton28.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ChoiceButton28.AntiAlias = True
        Me.ChoiceButton28.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ChoiceButton28.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ChoiceButton28, "B2O")
        Me.ChoiceButton28.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.ChoiceButton28.Name = "B2O"
        Me.ChoiceButton28.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ChoiceButton28.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'ChoiceButton29
        '
        Me.ChoiceButton29.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ChoiceButton29.AntiAlias = True
        Me.ChoiceButton29.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ChoiceButton29.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ChoiceButton29, "B3O")
        Me.ChoiceButton29.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.ChoiceButton29.Name = "B3O"
        Me.ChoiceButton29.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ChoiceButton29.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'ChoiceButton30
        '
        Me.ChoiceButton30.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ChoiceButton30.AntiAlias = True
        Me.ChoiceButton30.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ChoiceButton30.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ChoiceButton30, "B4O")
        Me.ChoiceButton30.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.ChoiceButton30.Name = "B4O"
        Me.ChoiceButton30.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ChoiceButton30.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'ChoiceButton31
        '
        Me.ChoiceButton31.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ChoiceButton31.AntiAlias = True
        Me.ChoiceButton31.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ChoiceButton31.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ChoiceButton31, "B5O")
        Me.ChoiceButton31.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.ChoiceButton31.Name = "B5O"
        Me.ChoiceButton31.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ChoiceButton31.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'ChoiceButton32
        '
        Me.ChoiceButton32.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ChoiceButton32.AntiAlias = True
        Me.ChoiceButton32.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ChoiceButton32.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ChoiceButton32, "B6O")
        Me.ChoiceButton32.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.ChoiceButton32.Name = "B6O"
        Me.ChoiceButton32.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ChoiceButton32.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'ChoiceButton33
        '
        Me.ChoiceButton33.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ChoiceButton33.AntiAlias = True
        Me.ChoiceButton33.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ChoiceButton33.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ChoiceButton33, "B7O")
        Me.ChoiceButton33.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.ChoiceButton33.Name = "B7O"
        Me.ChoiceButton33.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ChoiceButton33.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'ChoiceButton34
        '
        Me.ChoiceButton34.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ChoiceButton34.AntiAlias = True
        Me.ChoiceButton34.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ChoiceButton34.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ChoiceButton34, "B8O")
        Me.ChoiceButton34.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.ChoiceButton34.Name = "B8O"
        Me.ChoiceButton34.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ChoiceButton34.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'ChoiceButton35
        '
        Me.ChoiceButton35.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ChoiceButton35.AntiAlias = True
        Me.ChoiceButton35.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ChoiceButton35.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ChoiceButton35, "B9O")
        Me.ChoiceButton35.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.ChoiceButton35.Name = "B9O"
        Me.ChoiceButton35.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ChoiceButton35.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'ChoiceButton36
        '
        Me.ChoiceButton36.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ChoiceButton36.AntiAlias = True
        Me.ChoiceButton36.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ChoiceButton36.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ChoiceButton36, "B0O")
        Me.ChoiceButton36.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.ChoiceButton36.Name = "B0O"
        Me.ChoiceButton36.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ChoiceButton36.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'ButtonX_Anuluj
        '
        Me.ButtonX_Anuluj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Anuluj.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_Anuluj.Checked = True
        Me.ButtonX_Anuluj.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.ButtonX_Anuluj, "ButtonX_Anuluj")
        Me.ButtonX_Anuluj.Name = "ButtonX_Anuluj"
        Me.ButtonX_Anuluj.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'Form_OznaczenieRodzajuPracy
        '
        Me.AcceptButton = Me.btn_OK
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonX_Anuluj
        Me.CaptionFont = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Controls.Add(Me.ButtonX_Anuluj)
        Me.Controls.Add(Me.GroupPanel2)
        Me.Controls.Add(Me.GroupPanel1)
        Me.Controls.Add(Me.btn_OK)
        Me.DoubleBuffered = True
        Me.EnableGlass = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_OznaczenieRodzajuPracy"
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.GroupPanel1.ResumeLayout(False)
        Me.GroupPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
