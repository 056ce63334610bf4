<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Info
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
    Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
    Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
    Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
    Me.PictureEdit1 = New DevExpress.XtraEditors.PictureEdit()
    Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
    Me.HyperlinkLabelControl1 = New DevExpress.XtraEditors.HyperlinkLabelControl()
    Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
    Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
    Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
    Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
    Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
    Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
    Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
    Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
    CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.LayoutControl1.SuspendLayout()
    CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'LabelControl1
    '
    Me.LabelControl1.Location = New System.Drawing.Point(12, 230)
    Me.LabelControl1.Name = "LabelControl1"
    Me.LabelControl1.Size = New System.Drawing.Size(42, 13)
    Me.LabelControl1.StyleController = Me.LayoutControl1
    Me.LabelControl1.TabIndex = 0
    Me.LabelControl1.Text = "Version: "
    '
    'LayoutControl1
    '
    Me.LayoutControl1.Controls.Add(Me.LabelControl3)
    Me.LayoutControl1.Controls.Add(Me.PictureEdit1)
    Me.LayoutControl1.Controls.Add(Me.LabelControl2)
    Me.LayoutControl1.Controls.Add(Me.HyperlinkLabelControl1)
    Me.LayoutControl1.Controls.Add(Me.LabelControl4)
    Me.LayoutControl1.Controls.Add(Me.LabelControl1)
    Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
    Me.LayoutControl1.Name = "LayoutControl1"
    Me.LayoutControl1.Root = Me.LayoutControlGroup1
    Me.LayoutControl1.Size = New System.Drawing.Size(605, 309)
    Me.LayoutControl1.TabIndex = 7
    Me.LayoutControl1.Text = "LayoutControl1"
    '
    'LabelControl3
    '
    Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelControl3.Appearance.Options.UseFont = True
    Me.LabelControl3.Location = New System.Drawing.Point(173, 264)
    Me.LabelControl3.Name = "LabelControl3"
    Me.LabelControl3.Size = New System.Drawing.Size(420, 16)
    Me.LabelControl3.StyleController = Me.LayoutControl1
    Me.LabelControl3.TabIndex = 7
    '
    'PictureEdit1
    '
    Me.PictureEdit1.Cursor = System.Windows.Forms.Cursors.Default
    Me.PictureEdit1.EditValue = Global.ZeiterfassungNeu.My.Resources.Resources.zeiterfassung_main
    Me.PictureEdit1.Location = New System.Drawing.Point(12, 28)
    Me.PictureEdit1.Name = "PictureEdit1"
    Me.PictureEdit1.Properties.ZoomAccelerationFactor = 1R
    Me.PictureEdit1.Size = New System.Drawing.Size(581, 175)
    Me.PictureEdit1.StyleController = Me.LayoutControl1
    Me.PictureEdit1.TabIndex = 4
    '
    'LabelControl2
    '
    Me.LabelControl2.Location = New System.Drawing.Point(12, 247)
    Me.LabelControl2.Name = "LabelControl2"
    Me.LabelControl2.Size = New System.Drawing.Size(208, 13)
    Me.LabelControl2.StyleController = Me.LayoutControl1
    Me.LabelControl2.TabIndex = 5
    Me.LabelControl2.Text = "Hersteller: SYRINEX-Software GmbH und Co. KG"
    '
    'HyperlinkLabelControl1
    '
    Me.HyperlinkLabelControl1.Cursor = System.Windows.Forms.Cursors.Hand
    Me.HyperlinkLabelControl1.Location = New System.Drawing.Point(12, 284)
    Me.HyperlinkLabelControl1.Name = "HyperlinkLabelControl1"
    Me.HyperlinkLabelControl1.Size = New System.Drawing.Size(88, 13)
    Me.HyperlinkLabelControl1.StyleController = Me.LayoutControl1
    Me.HyperlinkLabelControl1.TabIndex = 6
    Me.HyperlinkLabelControl1.Text = "Website besuchen"
    '
    'LabelControl4
    '
    Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelControl4.Appearance.Options.UseFont = True
    Me.LabelControl4.Location = New System.Drawing.Point(12, 207)
    Me.LabelControl4.Name = "LabelControl4"
    Me.LabelControl4.Size = New System.Drawing.Size(128, 19)
    Me.LabelControl4.StyleController = Me.LayoutControl1
    Me.LabelControl4.TabIndex = 3
    Me.LabelControl4.Text = "SYRINEX-Zeiterfassung"
    '
    'LayoutControlGroup1
    '
    Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
    Me.LayoutControlGroup1.GroupBordersVisible = False
    Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem3})
    Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
    Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
    Me.LayoutControlGroup1.Size = New System.Drawing.Size(605, 309)
    Me.LayoutControlGroup1.TextVisible = False
    '
    'LayoutControlItem1
    '
    Me.LayoutControlItem1.Control = Me.LabelControl4
    Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 195)
    Me.LayoutControlItem1.Name = "LayoutControlItem1"
    Me.LayoutControlItem1.Size = New System.Drawing.Size(585, 23)
    Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
    Me.LayoutControlItem1.TextVisible = False
    '
    'LayoutControlItem2
    '
    Me.LayoutControlItem2.Control = Me.LabelControl1
    Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 218)
    Me.LayoutControlItem2.Name = "LayoutControlItem2"
    Me.LayoutControlItem2.Size = New System.Drawing.Size(585, 17)
    Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
    Me.LayoutControlItem2.TextVisible = False
    '
    'LayoutControlItem4
    '
    Me.LayoutControlItem4.Control = Me.LabelControl2
    Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 235)
    Me.LayoutControlItem4.Name = "LayoutControlItem4"
    Me.LayoutControlItem4.Size = New System.Drawing.Size(585, 17)
    Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
    Me.LayoutControlItem4.TextVisible = False
    '
    'LayoutControlItem5
    '
    Me.LayoutControlItem5.Control = Me.HyperlinkLabelControl1
    Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 272)
    Me.LayoutControlItem5.Name = "LayoutControlItem5"
    Me.LayoutControlItem5.Size = New System.Drawing.Size(585, 17)
    Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
    Me.LayoutControlItem5.TextVisible = False
    '
    'LayoutControlItem6
    '
    Me.LayoutControlItem6.Control = Me.PictureEdit1
    Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 0)
    Me.LayoutControlItem6.Name = "LayoutControlItem6"
    Me.LayoutControlItem6.Size = New System.Drawing.Size(585, 195)
    Me.LayoutControlItem6.Text = "SYRINEX-Zeiterfasssung"
    Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Right
    Me.LayoutControlItem6.TextSize = New System.Drawing.Size(158, 13)
    '
    'LayoutControlItem3
    '
    Me.LayoutControlItem3.Control = Me.LabelControl3
    Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 252)
    Me.LayoutControlItem3.Name = "LayoutControlItem3"
    Me.LayoutControlItem3.Size = New System.Drawing.Size(585, 20)
    Me.LayoutControlItem3.Text = "Testversion (max 100 Einträge) :"
    Me.LayoutControlItem3.TextSize = New System.Drawing.Size(158, 13)
    '
    'Info
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(605, 309)
    Me.Controls.Add(Me.LayoutControl1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "Info"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "Info"
    CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.LayoutControl1.ResumeLayout(False)
    CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

End Sub

    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PictureEdit1 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents HyperlinkLabelControl1 As DevExpress.XtraEditors.HyperlinkLabelControl
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
End Class
