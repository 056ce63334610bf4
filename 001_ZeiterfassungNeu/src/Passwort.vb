Imports DevExpress.XtraEditors

Public Class Passwort

    ''' <summary>
    ''' Must be set before the form loads, because both the password lookup and the UPDATE
    ''' statements filter the Mitarbeiter row by this value.
    ''' </summary>
    Public Shared BenutzerID As Integer

    Private Sub Passwort_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' VB treats Nothing as an empty string in this comparison, so a missing, NULL or empty
        ' stored password all disable the old-password field and let a new one be set without
        ' checking the old one.
        If HoleAktuellesPasswort() <> Nothing Then

            TextEdit1.Enabled = True

        Else

            TextEdit1.Enabled = False

        End If

    End Sub


    Private Function HoleAktuellesPasswort() As String

        ' Returns the stored value exactly as saved, which is the encrypted form written by the
        ' UPDATE statements below, not plain text.
        Dim dt As DataTable = sql.SqlDt(String.Format("SELECT passwort FROM Mitarbeiter WHERE BenutzerID = {0};", BenutzerID), AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))

        If dt.Rows.Count > 0 Then

            ' A NULL column and a missing user row both end as Nothing, which the load handler and
            ' the click handler treat as no password set.
            If IsDBNull(dt.Rows(0)("passwort")) = False Then

                Return CType(dt.Rows(0)("passwort"), String)

            Else

                Return Nothing

            End If

        Else
            Return Nothing
        End If

    End Function

    ''' <summary>
    ''' Keeps the save button disabled until every enabled field has text: three fields when an old
    ''' password exists, otherwise only the two new-password fields.
    ''' </summary>
    Private Sub CheckEingaben()

        If TextEdit1.Enabled Then

            If TextEdit1.Text <> Nothing And TextEdit2.Text <> Nothing And TextEdit3.Text <> Nothing Then

                SimpleButton1.Enabled = True

            Else
                SimpleButton1.Enabled = False
            End If

        Else
            If TextEdit2.Text <> Nothing And TextEdit3.Text <> Nothing Then

                SimpleButton1.Enabled = True

            Else
                SimpleButton1.Enabled = False
            End If
        End If

    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click

        ' The same enabled state chosen at load decides whether the old password must be verified
        ' before saving.
        If TextEdit1.Enabled Then


            'Alte Passworteingabe korrekt
            If TextEdit1.Text = Crypting.Entschlüsseln(HoleAktuellesPasswort(), Me.ProductName) Then

                'Die Überprüfung des neuen Passowrts
                If TextEdit2.Text = TextEdit3.Text Then

                    ' The new password is encrypted with the product name as key, and any single
                    ' quote in the result is doubled so it stays inside the SQL string literal.
                    sql.SqlSET(String.Format("UPDATE Mitarbeiter SET Passwort='{0}' WHERE BenutzerID ={1};", Replace(Crypting.Verschlüsseln(TextEdit2.Text, Me.ProductName), "'", "''"), BenutzerID), AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))
                    XtraMessageBox.Show("Das Passwort wurde erfolgreich geändert.", Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.Close()

                Else

                    XtraMessageBox.Show("Die Eingaben stimmen nicht überein.", Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If

            Else

                ' A wrong old password shows the same message as mismatched new entries.
                XtraMessageBox.Show("Die Eingaben stimmen nicht überein.", Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If

        Else

            If TextEdit2.Text = TextEdit3.Text Then

                sql.SqlSET(String.Format("UPDATE Mitarbeiter SET Passwort='{0}' WHERE BenutzerID ={1};", Replace(Crypting.Verschlüsseln(TextEdit2.Text, Me.ProductName), "'", "''"), BenutzerID), AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))
                XtraMessageBox.Show("Das Passwort wurde erfolgreich geändert.", Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Close()

            Else

                XtraMessageBox.Show("Die Eingaben stimmen nicht überein.", Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If

        End If

    End Sub

    ''' <summary>
    ''' All three edit handlers recheck the inputs on every change, so the button state always
    ''' follows the current text.
    ''' </summary>
    Private Sub TextEdit1_EditValueChanged(sender As Object, e As EventArgs) Handles TextEdit1.EditValueChanged

        CheckEingaben()

    End Sub

    Private Sub TextEdit2_EditValueChanged(sender As Object, e As EventArgs) Handles TextEdit2.EditValueChanged

        CheckEingaben()

    End Sub

    Private Sub TextEdit3_EditValueChanged(sender As Object, e As EventArgs) Handles TextEdit3.EditValueChanged

        CheckEingaben()

    End Sub

End Class
