<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Datenbank
    Inherits DevExpress.XtraEditors.XtraForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Datenbank))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.HyperlinkLabelControl1 = New DevExpress.XtraEditors.HyperlinkLabelControl()
        Me.CheckEdit1 = New DevExpress.XtraEditors.CheckEdit()
        Me.txtport = New DevExpress.XtraEditors.TextEdit()
        Me.txtIP = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.txtEmail = New DevExpress.XtraEditors.TextEdit()
        Me.txtEmailPort = New DevExpress.XtraEditors.TextEdit()
        Me.txtEmailSmtp = New DevExpress.XtraEditors.TextEdit()
        Me.txtEmailPw = New DevExpress.XtraEditors.TextEdit()
        Me.txtEmailUser = New DevExpress.XtraEditors.TextEdit()
        Me.btn_Weiter = New DevExpress.XtraEditors.SimpleButton()
        Me.cb_DbName = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.txt_Passwort = New DevExpress.XtraEditors.TextEdit()
        Me.txt_Login = New DevExpress.XtraEditors.TextEdit()
        Me.cb_Authentifikation = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.txt_Servername = New DevExpress.XtraEditors.TextEdit()
        Me.Cb_Dbart = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.TabbedControlGroup1 = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleSeparator1 = New DevExpress.XtraLayout.SimpleSeparator()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtport.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtIP.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEmail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEmailPort.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEmailSmtp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEmailPw.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEmailUser.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cb_DbName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_Passwort.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_Login.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cb_Authentifikation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_Servername.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cb_Dbart.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.HyperlinkLabelControl1)
        Me.LayoutControl1.Controls.Add(Me.CheckEdit1)
        Me.LayoutControl1.Controls.Add(Me.txtport)
        Me.LayoutControl1.Controls.Add(Me.txtIP)
        Me.LayoutControl1.Controls.Add(Me.LabelControl1)
        Me.LayoutControl1.Controls.Add(Me.txtEmail)
        Me.LayoutControl1.Controls.Add(Me.txtEmailPort)
        Me.LayoutControl1.Controls.Add(Me.txtEmailSmtp)
        Me.LayoutControl1.Controls.Add(Me.txtEmailPw)
        Me.LayoutControl1.Controls.Add(Me.txtEmailUser)
        Me.LayoutControl1.Controls.Add(Me.btn_Weiter)
        Me.LayoutControl1.Controls.Add(Me.cb_DbName)
        Me.LayoutControl1.Controls.Add(Me.txt_Passwort)
        Me.LayoutControl1.Controls.Add(Me.txt_Login)
        Me.LayoutControl1.Controls.Add(Me.cb_Authentifikation)
        Me.LayoutControl1.Controls.Add(Me.txt_Servername)
        Me.LayoutControl1.Controls.Add(Me.Cb_Dbart)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(644, 186, 714, 350)
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(452, 674)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'HyperlinkLabelControl1
        '
        Me.HyperlinkLabelControl1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HyperlinkLabelControl1.Location = New System.Drawing.Point(48, 504)
        Me.HyperlinkLabelControl1.Name = "HyperlinkLabelControl1"
        Me.HyperlinkLabelControl1.Size = New System.Drawing.Size(326, 13)
        Me.HyperlinkLabelControl1.StyleController = Me.LayoutControl1
        Me.HyperlinkLabelControl1.TabIndex = 20
        Me.HyperlinkLabelControl1.Text = "Schnittstelle zur externen Kommunikation bereitstellen (Webservice)"
        '
        'CheckEdit1
        '
        Me.CheckEdit1.Location = New System.Drawing.Point(48, 464)
        Me.CheckEdit1.Name = "CheckEdit1"
        Me.CheckEdit1.Properties.Caption = "Verbindung via SSL verschlüsselt"
        Me.CheckEdit1.Size = New System.Drawing.Size(356, 19)
        Me.CheckEdit1.StyleController = Me.LayoutControl1
        Me.CheckEdit1.TabIndex = 19
        '
        'txtport
        '
        Me.txtport.Location = New System.Drawing.Point(286, 568)
        Me.txtport.Name = "txtport"
        Me.txtport.Properties.Mask.EditMask = "\d+"
        Me.txtport.Size = New System.Drawing.Size(106, 20)
        Me.txtport.StyleController = Me.LayoutControl1
        Me.txtport.TabIndex = 18
        '
        'txtIP
        '
        Me.txtIP.Location = New System.Drawing.Point(60, 568)
        Me.txtIP.Name = "txtIP"
        Me.txtIP.Properties.Mask.EditMask = "[0-9]"
        Me.txtIP.Size = New System.Drawing.Size(222, 20)
        Me.txtIP.StyleController = Me.LayoutControl1
        Me.txtIP.TabIndex = 17
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl1.Location = New System.Drawing.Point(48, 314)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(356, 26)
        Me.LabelControl1.StyleController = Me.LayoutControl1
        Me.LabelControl1.TabIndex = 16
        Me.LabelControl1.Text = "Diese Informationen werden benötigt, um automatisierte Urlaubsanträge zu versende" &
    "n."
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(129, 344)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Properties.Mask.EditMask = "[A-Za-z0-9._%+-]+@[A-Za-z0-9.-]+\.[A-Za-z]{2,}"
        Me.txtEmail.Properties.Mask.IgnoreMaskBlank = False
        Me.txtEmail.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtEmail.Properties.Mask.ShowPlaceHolders = False
        Me.txtEmail.Size = New System.Drawing.Size(275, 20)
        Me.txtEmail.StyleController = Me.LayoutControl1
        Me.txtEmail.TabIndex = 15
        '
        'txtEmailPort
        '
        Me.txtEmailPort.Location = New System.Drawing.Point(129, 440)
        Me.txtEmailPort.Name = "txtEmailPort"
        Me.txtEmailPort.Properties.Mask.EditMask = "d"
        Me.txtEmailPort.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.txtEmailPort.Size = New System.Drawing.Size(275, 20)
        Me.txtEmailPort.StyleController = Me.LayoutControl1
        Me.txtEmailPort.TabIndex = 14
        '
        'txtEmailSmtp
        '
        Me.txtEmailSmtp.Location = New System.Drawing.Point(129, 416)
        Me.txtEmailSmtp.Name = "txtEmailSmtp"
        Me.txtEmailSmtp.Size = New System.Drawing.Size(275, 20)
        Me.txtEmailSmtp.StyleController = Me.LayoutControl1
        Me.txtEmailSmtp.TabIndex = 13
        '
        'txtEmailPw
        '
        Me.txtEmailPw.Location = New System.Drawing.Point(129, 392)
        Me.txtEmailPw.Name = "txtEmailPw"
        Me.txtEmailPw.Properties.UseSystemPasswordChar = True
        Me.txtEmailPw.Size = New System.Drawing.Size(275, 20)
        Me.txtEmailPw.StyleController = Me.LayoutControl1
        Me.txtEmailPw.TabIndex = 12
        '
        'txtEmailUser
        '
        Me.txtEmailUser.Location = New System.Drawing.Point(129, 368)
        Me.txtEmailUser.Name = "txtEmailUser"
        Me.txtEmailUser.Size = New System.Drawing.Size(275, 20)
        Me.txtEmailUser.StyleController = Me.LayoutControl1
        Me.txtEmailUser.TabIndex = 11
        '
        'btn_Weiter
        '
        Me.btn_Weiter.Enabled = False
        Me.btn_Weiter.Location = New System.Drawing.Point(361, 640)
        Me.btn_Weiter.Name = "btn_Weiter"
        Me.btn_Weiter.Size = New System.Drawing.Size(79, 22)
        Me.btn_Weiter.StyleController = Me.LayoutControl1
        Me.btn_Weiter.TabIndex = 10
        Me.btn_Weiter.Text = "Weiter"
        '
        'cb_DbName
        '
        Me.cb_DbName.Location = New System.Drawing.Point(122, 253)
        Me.cb_DbName.Name = "cb_DbName"
        Me.cb_DbName.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cb_DbName.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cb_DbName.Size = New System.Drawing.Size(289, 20)
        Me.cb_DbName.StyleController = Me.LayoutControl1
        Me.cb_DbName.TabIndex = 9
        '
        'txt_Passwort
        '
        Me.txt_Passwort.EditValue = "DB_PASSWORD_PLACEHOLDER"
        Me.txt_Passwort.Location = New System.Drawing.Point(122, 219)
        Me.txt_Passwort.Name = "txt_Passwort"
        Me.txt_Passwort.Properties.UseSystemPasswordChar = True
        Me.txt_Passwort.Size = New System.Drawing.Size(289, 20)
        Me.txt_Passwort.StyleController = Me.LayoutControl1
        Me.txt_Passwort.TabIndex = 8
        '
        'txt_Login
        '
        Me.txt_Login.EditValue = "sa"
        Me.txt_Login.Location = New System.Drawing.Point(122, 185)
        Me.txt_Login.Name = "txt_Login"
        Me.txt_Login.Size = New System.Drawing.Size(289, 20)
        Me.txt_Login.StyleController = Me.LayoutControl1
        Me.txt_Login.TabIndex = 7
        '
        'cb_Authentifikation
        '
        Me.cb_Authentifikation.EditValue = "Benutzeranmeldung"
        Me.cb_Authentifikation.Location = New System.Drawing.Point(110, 120)
        Me.cb_Authentifikation.Name = "cb_Authentifikation"
        Me.cb_Authentifikation.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cb_Authentifikation.Properties.Items.AddRange(New Object() {"Benutzeranmeldung", "Windowsanmeldung"})
        Me.cb_Authentifikation.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cb_Authentifikation.Size = New System.Drawing.Size(313, 20)
        Me.cb_Authentifikation.StyleController = Me.LayoutControl1
        Me.cb_Authentifikation.TabIndex = 6
        '
        'txt_Servername
        '
        Me.txt_Servername.EditValue = "localhost\syrinex2012"
        Me.txt_Servername.Location = New System.Drawing.Point(110, 86)
        Me.txt_Servername.Name = "txt_Servername"
        Me.txt_Servername.Size = New System.Drawing.Size(313, 20)
        Me.txt_Servername.StyleController = Me.LayoutControl1
        Me.txt_Servername.TabIndex = 5
        '
        'Cb_Dbart
        '
        Me.Cb_Dbart.EditValue = "MSSQL"
        Me.Cb_Dbart.Location = New System.Drawing.Point(110, 52)
        Me.Cb_Dbart.Name = "Cb_Dbart"
        Me.Cb_Dbart.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Cb_Dbart.Properties.Items.AddRange(New Object() {"MSSQL"})
        Me.Cb_Dbart.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Cb_Dbart.Size = New System.Drawing.Size(313, 20)
        Me.Cb_Dbart.StyleController = Me.LayoutControl1
        Me.Cb_Dbart.TabIndex = 4
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "Root"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.EmptySpaceItem2, Me.LayoutControlItem9, Me.TabbedControlGroup1})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(452, 674)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 628)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(349, 26)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.btn_Weiter
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem9"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(349, 628)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(83, 26)
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextVisible = False
        '
        'TabbedControlGroup1
        '
        Me.TabbedControlGroup1.CustomizationFormText = "TabbedControlGroup1"
        Me.TabbedControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.TabbedControlGroup1.Name = "TabbedControlGroup1"
        Me.TabbedControlGroup1.SelectedTabPage = Me.LayoutControlGroup2
        Me.TabbedControlGroup1.SelectedTabPageIndex = 0
        Me.TabbedControlGroup1.Size = New System.Drawing.Size(432, 628)
        Me.TabbedControlGroup1.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2})
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "Datenbank einstellen"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlGroup3, Me.LayoutControlItem1})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(408, 581)
        Me.LayoutControlGroup2.Text = "Datenbank und E-Mail"
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.txt_Servername
        Me.LayoutControlItem4.CustomizationFormText = "Servername"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 34)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(408, 34)
        Me.LayoutControlItem4.Spacing = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.LayoutControlItem4.Text = "Servername"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(78, 13)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.cb_Authentifikation
        Me.LayoutControlItem5.CustomizationFormText = "Authentifikation"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 68)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(408, 34)
        Me.LayoutControlItem5.Spacing = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.LayoutControlItem5.Text = "Authentifikation"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(78, 13)
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.CustomizationFormText = "Datenbankanmeldung"
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem8, Me.LayoutControlGroup4, Me.SimpleSeparator1})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 102)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(408, 479)
        Me.LayoutControlGroup3.Text = "Datenbankanmeldung"
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.txt_Login
        Me.LayoutControlItem6.CustomizationFormText = "Benutzer"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(384, 34)
        Me.LayoutControlItem6.Spacing = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.LayoutControlItem6.Text = "Benutzer"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(78, 13)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.txt_Passwort
        Me.LayoutControlItem7.CustomizationFormText = "Passwort"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 34)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(384, 34)
        Me.LayoutControlItem7.Spacing = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.LayoutControlItem7.Text = "Passwort"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(78, 13)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.cb_DbName
        Me.LayoutControlItem8.CustomizationFormText = "Datenbankname"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 68)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(384, 34)
        Me.LayoutControlItem8.Spacing = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.LayoutControlItem8.Text = "Datenbankname"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(78, 13)
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.CustomizationFormText = "E-Mail Informationen"
        Me.LayoutControlGroup4.ExpandButtonVisible = True
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem10, Me.LayoutControlItem11, Me.LayoutControlItem12, Me.LayoutControlItem13, Me.LayoutControlItem14, Me.LayoutControlItem15, Me.LayoutControlGroup5, Me.EmptySpaceItem4, Me.LayoutControlItem18, Me.LayoutControlItem19})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 103)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(384, 333)
        Me.LayoutControlGroup4.Text = "E-Mail Informationen"
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.txtEmailUser
        Me.LayoutControlItem10.CustomizationFormText = "Benutzername"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 54)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(360, 24)
        Me.LayoutControlItem10.Text = "Benutzername"
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(78, 13)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.txtEmailPw
        Me.LayoutControlItem11.CustomizationFormText = "E-Mail Passwort"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 78)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(360, 24)
        Me.LayoutControlItem11.Text = "Passwort"
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(78, 13)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.txtEmailSmtp
        Me.LayoutControlItem12.CustomizationFormText = "SMTP-Server"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 102)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(360, 24)
        Me.LayoutControlItem12.Text = "SMTP-Server"
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(78, 13)
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.txtEmailPort
        Me.LayoutControlItem13.CustomizationFormText = "E-Mail Port"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 126)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(360, 24)
        Me.LayoutControlItem13.Text = "E-Mail Port"
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(78, 13)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.txtEmail
        Me.LayoutControlItem14.CustomizationFormText = "E-Mail Adresse"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 30)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(360, 24)
        Me.LayoutControlItem14.Text = "E-Mail Adresse"
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(78, 13)
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.LabelControl1
        Me.LayoutControlItem15.CustomizationFormText = "LayoutControlItem15"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(360, 30)
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextVisible = False
        '
        'LayoutControlGroup5
        '
        Me.LayoutControlGroup5.CustomizationFormText = "Server-Connector Einstellungen"
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem16, Me.LayoutControlItem17})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(0, 207)
        Me.LayoutControlGroup5.Name = "LayoutControlGroup5"
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(360, 83)
        Me.LayoutControlGroup5.Text = "Server-Connector Einstellungen (optional)"
        Me.LayoutControlGroup5.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.txtIP
        Me.LayoutControlItem16.CustomizationFormText = "IP-Adresse"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(226, 40)
        Me.LayoutControlItem16.Text = "IP-Adresse"
        Me.LayoutControlItem16.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(78, 13)
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.txtport
        Me.LayoutControlItem17.CustomizationFormText = "Port"
        Me.LayoutControlItem17.Location = New System.Drawing.Point(226, 0)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(110, 40)
        Me.LayoutControlItem17.Text = "Port"
        Me.LayoutControlItem17.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(78, 13)
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AllowHotTrack = False
        Me.EmptySpaceItem4.CustomizationFormText = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(0, 173)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(360, 17)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.CheckEdit1
        Me.LayoutControlItem18.CustomizationFormText = "LayoutControlItem18"
        Me.LayoutControlItem18.Location = New System.Drawing.Point(0, 150)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(360, 23)
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem18.TextVisible = False
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.HyperlinkLabelControl1
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 190)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(360, 17)
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem19.TextVisible = False
        '
        'SimpleSeparator1
        '
        Me.SimpleSeparator1.AllowHotTrack = False
        Me.SimpleSeparator1.CustomizationFormText = "SimpleSeparator1"
        Me.SimpleSeparator1.Location = New System.Drawing.Point(0, 102)
        Me.SimpleSeparator1.Name = "SimpleSeparator1"
        Me.SimpleSeparator1.Size = New System.Drawing.Size(384, 1)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.Cb_Dbart
        Me.LayoutControlItem1.CustomizationFormText = "Datenbank-Art"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(408, 34)
        Me.LayoutControlItem1.Spacing = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.LayoutControlItem1.Text = "Datenbank-Art"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(78, 13)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.Cb_Dbart
        Me.LayoutControlItem3.CustomizationFormText = "Datenbank-Art"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem1"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(300, 34)
        Me.LayoutControlItem3.Spacing = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.LayoutControlItem3.Text = "Datenbank-Art"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(71, 13)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.Cb_Dbart
        Me.LayoutControlItem2.CustomizationFormText = "Datenbank-Art"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem1"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(300, 337)
        Me.LayoutControlItem2.Spacing = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.LayoutControlItem2.Text = "Datenbank-Art"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(71, 13)
        '
        'Datenbank
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(452, 674)
        Me.Controls.Add(Me.LayoutControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.LookAndFeel.SkinName = "Office 2013"
        Me.LookAndFeel.UseDefaultLookAndFeel = False
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Datenbank"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Datenbank"
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtport.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtIP.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEmail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEmailPort.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEmailSmtp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEmailPw.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEmailUser.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cb_DbName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_Passwort.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_Login.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cb_Authentifikation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_Servername.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cb_Dbart.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents btn_Weiter As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents TabbedControlGroup1 As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents txtEmailPort As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtEmailSmtp As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtEmailPw As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtEmailUser As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cb_DbName As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txt_Passwort As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txt_Login As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cb_Authentifikation As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txt_Servername As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Cb_Dbart As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents SimpleSeparator1 As DevExpress.XtraLayout.SimpleSeparator
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtEmail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtIP As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup5 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtport As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CheckEdit1 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents HyperlinkLabelControl1 As DevExpress.XtraEditors.HyperlinkLabelControl
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
End Class
