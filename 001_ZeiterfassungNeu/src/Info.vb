' Fills the about dialog on load by showing the product version and checking the product code
' through the CodeMeter helper. A valid code hides one layout item. Otherwise the title is marked
' as a test version and the remaining entry allowance is shown.
Imports DevExpress.XtraEditors
Imports ZeiterfassungNeu.HelperClass.CodemeterHelper

Public Class Info

    Private Sub Info_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LabelControl1.Text = "Version: " & Me.ProductVersion

        Dim cp As New HelperClass.CodemeterHelper(325, 3, 0UI)

        If cp.ProductCodeIsValid = True Then
            LayoutControlItem3.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        Else
            Me.Text += " *** TESTVERSION *** "
            LabelControl3.Text = GetAnzahlEintraege() & ""
        End If
    End Sub

    Private Sub HyperlinkLabelControl1_Click(sender As Object, e As EventArgs) Handles HyperlinkLabelControl1.Click
        Process.Start("http://www.hersteller.example")
    End Sub

    Private Function GetAnzahlEintraege() As Integer
        Dim dt As DataTable = sql.SqlDt("SELECT COUNT(*) FROM stempel;", AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))
        If Not IsDBNull(dt.Rows(0)(0)) Then
            If dt.Rows.Count > 0 Then
                ' The result is 100 minus the number of stempel rows, and never below zero: 37
                ' rows give 63, and 100 or more rows give 0.
                If CInt(dt.Rows(0)(0)) < 100 Then
                    Return 100 - CInt(dt.Rows(0)(0))
                Else
                    Return 0
                End If
            Else
                Return 0
            End If
        Else
            Return 0
        End If
    End Function
End Class
