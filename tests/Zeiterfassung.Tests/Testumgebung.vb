<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Eigene Datenbank je Testklasse über den SQL-Server-Stellvertreter (stubs/SqlServer), aus dem
''' Skript der Zeiterfassung angelegt und danach wieder entfernt. Die Einstellungen der
''' Zeiterfassung kommen in die Konfiguration des Testprozesses, wo AppconfigHelper sie liest.
''' </summary>
Public Class Testdatenbank
    Implements IDisposable

    Public Shared ReadOnly Server As String = If(Environment.GetEnvironmentVariable("ZT_SQLSERVER"), "127.0.0.1,1433")
    Public Shared Property Name As String

    Public Shared ReadOnly Property Verbindung As String
        Get
            Return $"Data Source={Server};Initial Catalog={Name};User Id=sa;Password=sa"
        End Get
    End Property

    Public Sub New()
        Name = "zt_" & Guid.NewGuid().ToString("N").Substring(0, 8)
        ' Monos Dateidialoge öffnen im zuletzt benutzten Ordner oder sonst im Desktop-Ordner.
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory))
        Ausfuehren($"CREATE DATABASE [{Name}];", $"Data Source={Server};User Id=sa;Password=sa")
        Using con As New SqlConnection(Verbindung)
            Dim svr As New Microsoft.SqlServer.Management.Smo.Server(New ServerConnection(con))
            svr.ConnectionContext.ExecuteNonQuery(File.ReadAllText(Pfad("SYRINEX_ZeiterfassungCreateScript.sql")), ExecutionTypes.Default)
        End Using
        Dim cfg = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None)
        Dim p1 = ConfigurationManager.OpenMappedExeConfiguration(New ExeConfigurationFileMap With {.ExeConfigFilename = Pfad("ZeiterfassungNeu.exe.config")}, ConfigurationUserLevel.None)
        For Each schluessel In p1.AppSettings.Settings.AllKeys
            cfg.AppSettings.Settings.Remove(schluessel)
            cfg.AppSettings.Settings.Add(schluessel, p1.AppSettings.Settings(schluessel).Value)
        Next
        ' Was das Datenbankformular nach einem erfolgreichen Test schreibt.
        For Each c In {cfg, p1}
            c.AppSettings.Settings("DB_Connectionstring").Value = Verbindung
            c.AppSettings.Settings("DB_Art").Value = "MSSQL"
            c.Save()
        Next
        ConfigurationManager.RefreshSection("appSettings")
        ' Unter dem Testhost zeigt Application.StartupPath nicht auf die Testausgabe; die Dateien,
        ' die das Programm neben seiner exe erwartet, kommen für den Lauf dorthin.
        For Each datei In Programmdateien
            File.Copy(Pfad(datei), Path.Combine(Application.StartupPath, datei), True)
        Next
    End Sub

    Private Shared ReadOnly Programmdateien As String() = {"SYRINEX_ZeiterfassungCreateScript.sql", "SYRINEX-Zeiterfassung_Drop.sql", "Urlaubsantrag.docx", "einfache Stempelauswertung.xml"}

    Public Shared Function Pfad(datei As String) As String
        Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, datei)
    End Function

    Public Shared Sub Ausfuehren(befehl As String, verbindungstext As String, ParamArray parameter As SqlParameter())
        Using con As New SqlConnection(If(verbindungstext, Verbindung))
            con.Open()
            Using cmd As New SqlCommand(befehl, con)
                cmd.Parameters.AddRange(parameter)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Shared Function Wert(abfrage As String, ParamArray parameter As SqlParameter()) As Object
        Using con As New SqlConnection(Verbindung)
            con.Open()
            Using cmd As New SqlCommand(abfrage, con)
                cmd.Parameters.AddRange(parameter)
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>Legt einen aktiven Mitarbeiter mit verschlüsseltem Passwort an.</summary>
    Public Shared Sub Mitarbeiter(benutzerID As Integer, vorname As String, passwort As String, Optional rechte As Integer = 2, Optional gruppe As Integer = 0, Optional winusername As String = Nothing)
        Ausfuehren("INSERT INTO Mitarbeiter (BenutzerID, Vorname, Nachname, winusername, passwort, Aktiv, rechte, gruppe, urlaub, urlaubvorjahr) VALUES (@b, @v, 'Muster', @w, @p, 1, @r, @g, 30, 0);", Nothing,
                   New SqlParameter("@b", benutzerID), New SqlParameter("@v", vorname), New SqlParameter("@w", If(winusername, CObj(DBNull.Value))),
                   New SqlParameter("@p", If(passwort Is Nothing, CObj(DBNull.Value), Crypting.Verschlüsseln(passwort, "SYRINEX-Zeiterfassung"))), New SqlParameter("@r", rechte), New SqlParameter("@g", gruppe))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        SqlConnection.ClearAllPools()
        Ausfuehren($"DROP DATABASE [{Name}];", $"Data Source={Server};User Id=sa;Password=sa")
    End Sub
End Class

<CollectionDefinition("Datenbank")>
Public Class DatenbankSammlung
End Class

''' <summary>
''' Beantwortet die modalen Fenster (Meldungen und Dialoge), die der geprüfte Code öffnet: für
''' jedes offene Fenster wird die Behandlung aufgerufen; Meldungen werden mit ihrem Text gesammelt.
''' </summary>
Public Class Dialoge
    Implements IDisposable

    Private ReadOnly uhr As New Timer With {.Interval = 150}
    Public ReadOnly Meldungen As New List(Of String)
    ''' <summary>Der erste Fehler einer Behandlung, auch einer Eingabe nach dem Timer-Tick (Einmal).</summary>
    Private Shared fehler As Exception

    Public Sub New(behandeln As Action(Of Form))
        fehler = Nothing
        AddHandler uhr.Tick, Sub()
                                 For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                     ' Ein Fenster, das noch nicht bereit ist, hält die anderen nicht auf.
                                     If f.InvokeRequired OrElse Not f.Visible OrElse Not f.IsHandleCreated Then Continue For
                                     Dim text = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                     If text IsNot Nothing Then Meldungen.Add(CStr(text.GetValue(f)))
                                     Try
                                         behandeln(f)
                                     Catch ex As Exception
                                         fehler = If(fehler, ex)
                                     End Try
                                 Next
                             End Sub
        uhr.Start()
    End Sub

    ''' <summary>Meldungen mit der Antwort schließen, andere Fenster der Behandlung überlassen.</summary>
    Public Shared Function Antwort(ergebnis As DialogResult, Optional andere As Action(Of Form) = Nothing) As Action(Of Form)
        Return Sub(f)
                   If f.GetType().Name = "MessageBoxForm" Then
                       f.DialogResult = ergebnis
                   ElseIf andere IsNot Nothing Then
                       andere(f)
                   End If
               End Sub
    End Function

    ''' <summary>Beantwortet Meldungen mit Ja und jedes andere Fenster einmal mit der Eingabe (nach dem Timer-Tick,
    ''' damit die Meldungen, die die Eingabe öffnet, wieder beantwortet werden).</summary>
    Public Shared Function Einmal(eingabe As Action(Of Form)) As Action(Of Form)
        Dim erledigt As New HashSet(Of Form)
        Return Antwort(DialogResult.Yes, Sub(f)
                                                      If erledigt.Add(f) Then f.BeginInvoke(Sub()
                                                                                                Try
                                                                                                    eingabe(f)
                                                                                                Catch ex As Exception
                                                                                                    ' Das Fenster schließen, damit sein Dialog endet.
                                                                                                    fehler = If(fehler, ex)
                                                                                                    f.Close()
                                                                                                End Try
                                                                                            End Sub)
                                                  End Sub)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        uhr.Stop()
        uhr.Dispose()
        ' Ein Fehler der Behandlung (auch eine Annahme) kommt hier an, wo xunit ihn sieht.
        If fehler IsNot Nothing Then Throw New InvalidOperationException("Fehler bei der Behandlung eines Fensters", fehler)
    End Sub
End Class

Public Module Privat
    ''' <summary>Öffnet die Standardinstanz des Hauptfensters wie nach der Anmeldung.</summary>
    Public Function Hauptfenster(benutzer As Integer) As ZeiterfassungNeu.Zeiterfassung
        Anmeldung.aktiveBenutzerID = benutzer
        ' Eine frische Instanz: eine ältere (etwa aus Einstellungen) hielte die Verbindung einer früheren Testklasse.
        ZeiterfassungNeu.My.MyProject.Forms.Zeiterfassung = Nothing
        Dim frm = ZeiterfassungNeu.My.MyProject.Forms.Zeiterfassung
        frm.Show()
        Return frm
    End Function

    ''' <summary>Klickt im Hauptfenster des Benutzers die Menüpunkte nacheinander und schließt es wieder.</summary>
    Public Sub Klicken(benutzer As Integer, punkte As Func(Of ZeiterfassungNeu.Zeiterfassung, DevExpress.XtraBars.BarItem()))
        Try
            For Each punkt In punkte(Hauptfenster(benutzer))
                punkt.PerformClick()
            Next
        Finally
            HauptfensterSchliessen()
        End Try
    End Sub

    Public Sub HauptfensterSchliessen()
        ZeiterfassungNeu.My.MyProject.Forms.Zeiterfassung.Hide()
        ZeiterfassungNeu.My.MyProject.Forms.Zeiterfassung = Nothing
    End Sub

    ''' <summary>Ruft eine nicht öffentliche Methode so auf, wie das Programm es selbst tut.</summary>
    Public Function Aufrufen(ziel As Object, methode As String, ParamArray argumente As Object()) As Object
        Dim typ As Type = If(TypeOf ziel Is Type, CType(ziel, Type), ziel.GetType())
        Dim m = typ.GetMethods(BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.Static).First(Function(x) x.Name = methode AndAlso x.GetParameters().Length = argumente.Length)
        Return m.Invoke(If(TypeOf ziel Is Type, Nothing, ziel), argumente)
    End Function
End Module
