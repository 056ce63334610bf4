<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Tasks
    Inherits DevExpress.XtraEditors.XtraForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Tasks))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.chkLeaveActiveLastEntry = New DevExpress.XtraEditors.CheckEdit()
        Me.txtPw = New DevExpress.XtraEditors.TextEdit()
        Me.txtUsername = New DevExpress.XtraEditors.TextEdit()
        Me.chkCloseLastEntry = New DevExpress.XtraEditors.CheckEdit()
        Me.lookupGruende = New DevExpress.XtraEditors.LookUpEdit()
        Me.btnCreateMacro = New DevExpress.XtraEditors.SimpleButton()
        Me.d8bis = New DevExpress.XtraEditors.TimeEdit()
        Me.d8von = New DevExpress.XtraEditors.TimeEdit()
        Me.chklstboxWochentage = New DevExpress.XtraEditors.CheckedListBoxControl()
        Me.txtMacroName = New DevExpress.XtraEditors.TextEdit()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.chkLeaveActiveLastEntry.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPw.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUsername.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCloseLastEntry.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lookupGruende.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.d8bis.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.d8von.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chklstboxWochentage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMacroName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.chkLeaveActiveLastEntry)
        Me.LayoutControl1.Controls.Add(Me.txtPw)
        Me.LayoutControl1.Controls.Add(Me.txtUsername)
        Me.LayoutControl1.Controls.Add(Me.chkCloseLastEntry)
        Me.LayoutControl1.Controls.Add(Me.lookupGruende)
        Me.LayoutControl1.Controls.Add(Me.btnCreateMacro)
        Me.LayoutControl1.Controls.Add(Me.d8bis)
        Me.LayoutControl1.Controls.Add(Me.d8von)
        Me.LayoutControl1.Controls.Add(Me.chklstboxWochentage)
        Me.LayoutControl1.Controls.Add(Me.txtMacroName)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(3044, 181, 250, 350))
        Me.LayoutControl1.Root = Me.Root
        Me.LayoutControl1.Size = New System.Drawing.Size(667, 433)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'chkLeaveActiveLastEntry
        '
        Me.chkLeaveActiveLastEntry.Location = New System.Drawing.Point(24, 390)
        Me.chkLeaveActiveLastEntry.Name = "chkLeaveActiveLastEntry"
        Me.chkLeaveActiveLastEntry.Properties.Caption = "zu stempelden Eintrag offen/aktiv lassen"
        Me.chkLeaveActiveLastEntry.Size = New System.Drawing.Size(422, 19)
        Me.chkLeaveActiveLastEntry.StyleController = Me.LayoutControl1
        Me.chkLeaveActiveLastEntry.TabIndex = 15
        '
        'txtPw
        '
        Me.txtPw.Location = New System.Drawing.Point(410, 109)
        Me.txtPw.Name = "txtPw"
        Me.txtPw.Properties.UseSystemPasswordChar = True
        Me.txtPw.Size = New System.Drawing.Size(233, 20)
        Me.txtPw.StyleController = Me.LayoutControl1
        Me.txtPw.TabIndex = 14
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(24, 109)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(382, 20)
        Me.txtUsername.StyleController = Me.LayoutControl1
        Me.txtUsername.TabIndex = 13
        '
        'chkCloseLastEntry
        '
        Me.chkCloseLastEntry.EditValue = True
        Me.chkCloseLastEntry.Location = New System.Drawing.Point(24, 367)
        Me.chkCloseLastEntry.Name = "chkCloseLastEntry"
        Me.chkCloseLastEntry.Properties.Caption = "Den vorherigen Eintrag abschließen, wenn offen."
        Me.chkCloseLastEntry.Size = New System.Drawing.Size(422, 19)
        Me.chkCloseLastEntry.StyleController = Me.LayoutControl1
        Me.chkCloseLastEntry.TabIndex = 12
        '
        'lookupGruende
        '
        Me.lookupGruende.Location = New System.Drawing.Point(29, 197)
        Me.lookupGruende.Name = "lookupGruende"
        Me.lookupGruende.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lookupGruende.Size = New System.Drawing.Size(223, 20)
        Me.lookupGruende.StyleController = Me.LayoutControl1
        Me.lookupGruende.TabIndex = 11
        '
        'btnCreateMacro
        '
        Me.btnCreateMacro.Image = CType(resources.GetObject("btnCreateMacro.Image"), System.Drawing.Image)
        Me.btnCreateMacro.Location = New System.Drawing.Point(462, 336)
        Me.btnCreateMacro.Name = "btnCreateMacro"
        Me.btnCreateMacro.Size = New System.Drawing.Size(193, 85)
        Me.btnCreateMacro.StyleController = Me.LayoutControl1
        Me.btnCreateMacro.TabIndex = 10
        Me.btnCreateMacro.Text = "Macro erstellen"
        '
        'd8bis
        '
        Me.d8bis.EditValue = New Date(2014, 12, 9, 0, 0, 0, 0)
        Me.d8bis.Location = New System.Drawing.Point(458, 197)
        Me.d8bis.Name = "d8bis"
        Me.d8bis.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.d8bis.Size = New System.Drawing.Size(180, 20)
        Me.d8bis.StyleController = Me.LayoutControl1
        Me.d8bis.TabIndex = 8
        '
        'd8von
        '
        Me.d8von.EditValue = New Date(2014, 12, 9, 0, 0, 0, 0)
        Me.d8von.Location = New System.Drawing.Point(266, 197)
        Me.d8von.Name = "d8von"
        Me.d8von.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.d8von.Size = New System.Drawing.Size(178, 20)
        Me.d8von.StyleController = Me.LayoutControl1
        Me.d8von.TabIndex = 7
        '
        'chklstboxWochentage
        '
        Me.chklstboxWochentage.Cursor = System.Windows.Forms.Cursors.Default
        Me.chklstboxWochentage.Items.AddRange(New DevExpress.XtraEditors.Controls.CheckedListBoxItem() {New DevExpress.XtraEditors.Controls.CheckedListBoxItem(Nothing, "Montag"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(Nothing, "Dienstag"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(Nothing, "Mittwoch"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(Nothing, "Donnerstag"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(Nothing, "Freitag"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(Nothing, "Samstag"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(Nothing, "Sonntag")})
        Me.chklstboxWochentage.Location = New System.Drawing.Point(24, 269)
        Me.chklstboxWochentage.MultiColumn = True
        Me.chklstboxWochentage.Name = "chklstboxWochentage"
        Me.chklstboxWochentage.Padding = New System.Windows.Forms.Padding(5)
        Me.chklstboxWochentage.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.chklstboxWochentage.Size = New System.Drawing.Size(619, 23)
        Me.chklstboxWochentage.StyleController = Me.LayoutControl1
        Me.chklstboxWochentage.TabIndex = 6
        '
        'txtMacroName
        '
        Me.txtMacroName.Location = New System.Drawing.Point(17, 33)
        Me.txtMacroName.Name = "txtMacroName"
        Me.txtMacroName.Size = New System.Drawing.Size(633, 20)
        Me.txtMacroName.StyleController = Me.LayoutControl1
        Me.txtMacroName.TabIndex = 4
        '
        'Root
        '
        Me.Root.CustomizationFormText = "Root"
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem7, Me.LayoutControlGroup1, Me.LayoutControlGroup2, Me.LayoutControlGroup3, Me.LayoutControlGroup4, Me.EmptySpaceItem1})
        Me.Root.Location = New System.Drawing.Point(0, 0)
        Me.Root.Name = "Root"
        Me.Root.Size = New System.Drawing.Size(667, 433)
        Me.Root.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.txtMacroName
        Me.LayoutControlItem1.CustomizationFormText = "Name des Macros:"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(647, 50)
        Me.LayoutControlItem1.Spacing = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.LayoutControlItem1.Text = "Name des Macros:"
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(166, 13)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.btnCreateMacro
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(450, 324)
        Me.LayoutControlItem7.MinSize = New System.Drawing.Size(81, 26)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(197, 89)
        Me.LayoutControlItem7.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "Optionen"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem8, Me.LayoutControlItem10})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 324)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(450, 89)
        Me.LayoutControlGroup1.Text = "Optionen"
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.chkCloseLastEntry
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(426, 23)
        Me.LayoutControlItem8.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.chkLeaveActiveLastEntry
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 23)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(426, 23)
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "Benutzer-Informationen"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.LayoutControlItem9})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 50)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(647, 83)
        Me.LayoutControlGroup2.Text = "Benutzerinformationen"
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.txtUsername
        Me.LayoutControlItem2.CustomizationFormText = "Windows-Benutzername:"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(386, 40)
        Me.LayoutControlItem2.Text = "Windows-Benutzername (Domain):"
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(166, 13)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.txtPw
        Me.LayoutControlItem9.CustomizationFormText = "Passwort:"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(386, 0)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(237, 40)
        Me.LayoutControlItem9.Text = "Passwort:"
        Me.LayoutControlItem9.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(166, 13)
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.CustomizationFormText = "aktive Wochentage"
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 226)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(647, 70)
        Me.LayoutControlGroup3.Text = "aktive Wochentage"
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.chklstboxWochentage
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem3.MinSize = New System.Drawing.Size(54, 4)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(623, 27)
        Me.LayoutControlItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem3.Text = "aktive Tage"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.CustomizationFormText = "automatisierter Eintrag"
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem4, Me.LayoutControlItem6, Me.LayoutControlItem5})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 133)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(647, 93)
        Me.LayoutControlGroup4.Text = "automatisierter Eintrag"
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.lookupGruende
        Me.LayoutControlItem4.CustomizationFormText = "Status"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(237, 50)
        Me.LayoutControlItem4.Spacing = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.LayoutControlItem4.Text = "Status"
        Me.LayoutControlItem4.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(166, 13)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.d8von
        Me.LayoutControlItem6.CustomizationFormText = "von"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(237, 0)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(192, 50)
        Me.LayoutControlItem6.Spacing = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.LayoutControlItem6.Text = "von"
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(166, 13)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.d8bis
        Me.LayoutControlItem5.CustomizationFormText = "bis"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(429, 0)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(194, 50)
        Me.LayoutControlItem5.Spacing = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.LayoutControlItem5.Text = "bis"
        Me.LayoutControlItem5.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(166, 13)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 296)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(647, 28)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'Tasks
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(667, 433)
        Me.Controls.Add(Me.LayoutControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.LookAndFeel.SkinName = "Office 2013"
        Me.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Name = "Tasks"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Macro erstellen"
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.chkLeaveActiveLastEntry.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPw.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUsername.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCloseLastEntry.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lookupGruende.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.d8bis.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.d8von.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chklstboxWochentage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMacroName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents txtMacroName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chklstboxWochentage As DevExpress.XtraEditors.CheckedListBoxControl
    Friend WithEvents btnCreateMacro As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents d8bis As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents d8von As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lookupGruende As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkCloseLastEntry As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtPw As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtUsername As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents chkLeaveActiveLastEntry As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
End Class
