<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NeuerTermin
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.dtstart = New DevExpress.XtraEditors.DateEdit()
        Me.dtend = New DevExpress.XtraEditors.DateEdit()
        Me.teStart = New DevExpress.XtraEditors.TimeEdit()
        Me.teEnd = New DevExpress.XtraEditors.TimeEdit()
        Me.LookUpEdit1 = New DevExpress.XtraEditors.LookUpEdit()
        Me.MemoEdit1 = New DevExpress.XtraEditors.MemoEdit()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.dtstart.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtend.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teStart.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teEnd.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LookUpEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MemoEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(12, 15)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "von / Beginn"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(12, 41)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.TabIndex = 1
        Me.LabelControl2.Text = "bis / Ende"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(12, 67)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.TabIndex = 2
        Me.LabelControl3.Text = "Grund"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(12, 93)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.TabIndex = 3
        Me.LabelControl4.Text = "Notiz"
        '
        'dtstart
        '
        Me.dtstart.Location = New System.Drawing.Point(90, 12)
        Me.dtstart.Name = "dtstart"
        Me.dtstart.Size = New System.Drawing.Size(120, 20)
        Me.dtstart.TabIndex = 4
        '
        'teStart
        '
        Me.teStart.Location = New System.Drawing.Point(216, 12)
        Me.teStart.Name = "teStart"
        Me.teStart.Size = New System.Drawing.Size(90, 20)
        Me.teStart.TabIndex = 5
        '
        'dtend
        '
        Me.dtend.Location = New System.Drawing.Point(90, 38)
        Me.dtend.Name = "dtend"
        Me.dtend.Size = New System.Drawing.Size(120, 20)
        Me.dtend.TabIndex = 6
        '
        'teEnd
        '
        Me.teEnd.Location = New System.Drawing.Point(216, 38)
        Me.teEnd.Name = "teEnd"
        Me.teEnd.Size = New System.Drawing.Size(90, 20)
        Me.teEnd.TabIndex = 7
        '
        'LookUpEdit1
        '
        Me.LookUpEdit1.Location = New System.Drawing.Point(90, 64)
        Me.LookUpEdit1.Name = "LookUpEdit1"
        Me.LookUpEdit1.Size = New System.Drawing.Size(216, 20)
        Me.LookUpEdit1.TabIndex = 8
        '
        'MemoEdit1
        '
        Me.MemoEdit1.Location = New System.Drawing.Point(90, 90)
        Me.MemoEdit1.Name = "MemoEdit1"
        Me.MemoEdit1.Size = New System.Drawing.Size(216, 80)
        Me.MemoEdit1.TabIndex = 9
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Location = New System.Drawing.Point(206, 180)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(100, 23)
        Me.SimpleButton1.TabIndex = 10
        Me.SimpleButton1.Text = "Speichern"
        '
        'NeuerTermin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(320, 215)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.LabelControl3)
        Me.Controls.Add(Me.LabelControl4)
        Me.Controls.Add(Me.dtstart)
        Me.Controls.Add(Me.teStart)
        Me.Controls.Add(Me.dtend)
        Me.Controls.Add(Me.teEnd)
        Me.Controls.Add(Me.LookUpEdit1)
        Me.Controls.Add(Me.MemoEdit1)
        Me.Controls.Add(Me.SimpleButton1)
        Me.Name = "NeuerTermin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Neuer Eintrag"
        CType(Me.dtstart.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtend.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teStart.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teEnd.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LookUpEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MemoEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dtstart As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dtend As DevExpress.XtraEditors.DateEdit
    Friend WithEvents teStart As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents teEnd As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents LookUpEdit1 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents MemoEdit1 As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
End Class
