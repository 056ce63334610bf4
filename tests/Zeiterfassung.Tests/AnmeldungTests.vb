''' <summary>
''' Anmeldung über das Anmeldeformular bis zum Hauptfenster, hinter der Lizenzprüfung
''' (ohne CodeMeter wird die Installationsfrage mit Nein beantwortet: Testversion).
''' </summary>
<Collection("Datenbank")>
Public Class AnmeldungTests
    Implements IClassFixture(Of Testdatenbank)

    ''' <summary>Meldungen mit Nein beantworten, die Einführung schließen, ein neues Passwort setzen.</summary>
    Private Shared ReadOnly Behandeln As Action(Of Form) = Dialoge.Antwort(DialogResult.No,
        Sub(f)
            ' The handler receives each form that is shown. An introduction form is simply closed.
            If TypeOf f Is Einführung Then f.Close()
            Dim p = TryCast(f, Passwort)
            ' The fields are filled only while the new-password field is still empty, so a form
            ' that shows up again is not filled twice. Both fields get the same value so that the
            ' change is accepted.
            If p IsNot Nothing AndAlso p.TextEdit2.Text = "" Then
                p.TextEdit2.Text = "neu"
                p.TextEdit3.Text = "neu"
                ' BeginInvoke posts the click to the form's message queue, so it runs once the
                ' dialog's loop is running rather than inside this handler.
                p.BeginInvoke(New Action(AddressOf p.SimpleButton1.PerformClick))
            End If
        End Sub)

    ''' <summary>Meldet sich an wie der Knopf "Anmelden"; gibt den Titel des geöffneten Hauptfensters zurück.</summary>
    Friend Shared Function Anmelden(benutzer As String, passwort As String, meldungen As List(Of String), Optional domaene As Boolean = False, Optional formular As Action(Of Anmeldung) = Nothing) As String
        ' Checking the domain box reloads the user list (as the domain test shows), so it is set
        ' before the user is selected.
        Using d As New Dialoge(Behandeln), frm As New Anmeldung()
            frm.Show()
            frm.CheckEdit1.Checked = domaene
            frm.ComboBoxEdit1.SelectedItem = benutzer
            frm.TextEdit2.Text = passwort
            frm.SimpleButton1.PerformClick()
            ' The messages are copied out before Using disposes d.
            meldungen.AddRange(d.Meldungen)
            ' formular lets a caller inspect the login form while it is still open, for example
            ' the selection on a wrong password.
            formular?.Invoke(frm)
            ' Only a visible main window counts. Nothing means the login did not get through, and
            ' the caller receives Nothing.
            Dim haupt = Application.OpenForms.OfType(Of ZeiterfassungNeu.Zeiterfassung)().FirstOrDefault(Function(z) z.Visible)
            If haupt Is Nothing Then Return Nothing
            haupt.Close()
            haupt.Dispose()
            ' Callers check the end of this title for the trial marker.
            Return haupt.Text
        End Using
    End Function

    <Fact>
    Public Sub RichtigesPasswortOeffnetDasHauptfensterAlsTestversion()
        Testdatenbank.Mitarbeiter(11, "Anna", "geheim")
        Dim meldungen As New List(Of String)
        ' The user must appear in the database user list before the login is tried.
        Assert.Contains("Anna", ZeiterfassungNeu.Zeiterfassung.HoleDBBenutzer())
        Assert.EndsWith(" *** TESTVERSION ***", Anmelden("Anna", "geheim", meldungen))
        Assert.Contains(meldungen, Function(m) m.StartsWith("Es wurd keine installierte Codemeter-Software"))
        Assert.Equal(11, Anmeldung.aktiveBenutzerID)
    End Sub

    <Fact>
    Public Sub FalschesPasswortMeldetDenFehlerUndMarkiertDasPasswort()
        Testdatenbank.Mitarbeiter(12, "Bernd", "geheim")
        Dim meldungen As New List(Of String)
        ' SelectionLength 6 equals the length of "falsch", so the whole wrong password is
        ' selected.
        Assert.Null(Anmelden("Bernd", "falsch", meldungen, formular:=Sub(frm) Assert.Equal(6, frm.TextEdit2.SelectionLength)))
        Assert.Contains("Fehler bei der Eingabe. Bitte wiederholen Sie den Anmeldevorgang.", meldungen)
    End Sub

    <Fact>
    Public Sub OhnePasswortWirdEinsGesetztUndDannAngemeldet()
        ' With no stored password, the login leads to the Passwort form. Behandeln fills that form
        ' with "neu".
        Testdatenbank.Mitarbeiter(13, "Carla", Nothing)
        Dim meldungen As New List(Of String)
        Assert.EndsWith(" *** TESTVERSION ***", Anmelden("Carla", "", meldungen))
        Assert.Contains("Das Passwort wurde erfolgreich geändert.", meldungen)
        ' The stored password is decrypted with the key the application uses and must equal the
        ' value set by Behandeln.
        Assert.Equal("neu", Crypting.Entschlüsseln(CStr(Testdatenbank.Wert("SELECT passwort FROM Mitarbeiter WHERE BenutzerID = 13;")), "SYRINEX-Zeiterfassung"))
    End Sub

    <Fact>
    Public Sub DomaenenkontoMeldetSichUeberLdapAn()
        Testdatenbank.Mitarbeiter(14, "Max", Nothing, winusername:="mmuster")
        Dim meldungen As New List(Of String)
        ' Ist die Domäne nicht erreichbar (keine Kontendatei), meldet das Anhaken den Fehler und schließt das Wartefenster.
        Dim konten = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "accounts.txt")
        ' Moving the accounts file away makes the domain unreachable. Finally moves it back so the
        ' logins later in this test can use it.
        File.Move(konten, konten & ".weg")
        Try
            Using d As New Dialoge(Behandeln), frm As New Anmeldung()
                frm.Show()
                frm.CheckEdit1.Checked = True
                Assert.Contains("Die Benutzer der Domäne konnten nicht geladen werden.", d.Meldungen)
                ' No wait form may be left open after the error.
                Assert.Empty(Application.OpenForms.OfType(Of WaitForm1)())
            End Using
        Finally
            File.Move(konten & ".weg", konten)
        End Try
        ' The positional True is the domaene parameter.
        Assert.Null(Anmelden("mmuster", "falsch", meldungen, True))
        Assert.Contains("Der Benutzer oder das Passwort ist nicht korrekt.", meldungen)
        ' The check runs on the still-open form: after the domain box is checked, the Windows user
        ' name is among the choices.
        Assert.EndsWith(" *** TESTVERSION ***", Anmelden("mmuster", "Passwort1", meldungen, True, Sub(frm) Assert.True(frm.ComboBoxEdit1.Properties.Items.Contains("mmuster"))))
        Assert.Equal(14, Anmeldung.aktiveBenutzerID)
    End Sub

    ''' <summary>Anmeldung in einer eigenen AppDomain: das Application.Exit der Sperre trifft nur deren Fenster.</summary>
    Private Shared Sub AnmeldenInEigenerDomaene()
        Dim meldungen As New List(Of String)
        ' SetData stores the results in the child domain, and the test reads them back with
        ' GetData. The message list is passed as a String array.
        AppDomain.CurrentDomain.SetData("Titel", Anmelden("Emil", "geheim", meldungen))
        AppDomain.CurrentDomain.SetData("Meldungen", meldungen.ToArray())
    End Sub

    <Fact>
    Public Sub TestversionVerweigertDenStartAb100Stempeln()
        Testdatenbank.Mitarbeiter(15, "Emil", "geheim")
        ' The 100 value tuples are joined with ", " into one INSERT, giving user 15 exactly 100
        ' stamps.
        Testdatenbank.Ausfuehren("INSERT INTO stempel (BenutzerID, Datum) VALUES " & String.Join(", ", Enumerable.Repeat("(15, GETDATE())", 100)) & ";", Nothing)
        ' The new domain gets the current domain's setup information, so it resolves assemblies
        ' and configuration the same way.
        Dim domaene = AppDomain.CreateDomain("Lizenz", Nothing, AppDomain.CurrentDomain.SetupInformation)
        Try
            domaene.DoCallBack(AddressOf AnmeldenInEigenerDomaene)
            ' A Nothing title means the main window never became visible.
            Assert.Null(domaene.GetData("Titel"))
            Assert.Contains(CType(domaene.GetData("Meldungen"), String()), Function(m) m.StartsWith("Sie haben die 100 Testeinträge ausgeschöfpt."))
        Finally
            ' The 100 extra rows are deleted afterwards so they do not remain in the shared
            ' database.
            AppDomain.Unload(domaene)
            Application.DoEvents() ' die Quit-Nachricht des Application.Exit abholen, bevor ein späterer Dialog sie bekommt
            Testdatenbank.Ausfuehren("DELETE FROM stempel WHERE BenutzerID = 15;", Nothing)
        End Try
    End Sub
End Class
