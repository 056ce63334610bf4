Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Configuration
Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' The binding name declared here is the one that every web method below references through
''' SoapDocumentMethod(Binding:="TestService"). Renaming it means changing every one of those
''' attributes as well.
''' </summary>
<System.Web.Services.WebService(Namespace:="http://www.syrinex-software.de/")> _
<System.Web.Services.WebServiceBinding(Name:="TestService", ConformsTo:=WsiProfiles.BasicProfile1_1)> _
Public Class SOAPHeaderService
    Inherits System.Web.Services.WebService

    ''' <summary>
    ''' The ASMX runtime fills this field from the incoming SOAP header on each method marked
    ''' SoapHeaderAttribute("consumer"). CheckUser reads its userName and password to authenticate.
    ''' When a request carries no header, the field stays Nothing and CheckUser returns False.
    ''' </summary>
    Public consumer As UserCredentials
    ''' <summary>
    ''' GetMitarbeiterListe sets this to True right after CheckUser succeeds and back to False
    ''' before it returns. GetMitarbeiter skips its own CheckUser call only while the flag is True.
    ''' </summary>
    Private userVerified As Boolean = False

    ''' <summary>
    ''' CheckUser writes the authenticated employee's BenutzerID here. SetStempelEintrag and
    ''' SetStempelEintrag2Extracted then read it to decide whose stamps the caller may write: their
    ''' own, or anyone's when it is 0. The field is ThreadStatic, so each thread keeps its own
    ''' value.
    ''' </summary>
    <ThreadStatic> Public Shared Benutzerid As Integer = 0

    Public Class Mitarbeiterliste

        Public Property Mitarbeiterlist As Mitarbeiter()

    End Class

    ''' <summary>
    ''' This SOAP data object is filled from a single result row. Stempel carries the employee's
    ''' current state as chosen by the query: an open clock-in, a current appointment or a current
    ''' series. Which members get filled depends on the method that builds it.
    ''' </summary>
    Public Class Mitarbeiter

        Public Property benutzergruppe As Benutzergruppe
        Public Property MitarbeiterID As Integer
        Public Property Bild As Byte()
        Public Property nachname As String
        Public Property vorname As String
        Public Property Recht As Rechte
        Public Property Stempel As Stempel
        Public Property winusername As String

    End Class


    Public Class Rechte

        Public Property Bezeichnung As String
        Public Property id As Integer

    End Class

    ''' <summary>
    ''' Start and Ende are nullable because an open entry has no end. The service converts both to
    ''' UTC before returning them. geschlossen is True when the entry has ended or when there is no
    ''' start at all.
    ''' </summary>
    Public Class Stempel

        Public Property StempelID As Integer
        Public Property Start As Nullable(Of DateTime)
        Public Property Ende As Nullable(Of DateTime)
        Public Property Status As Status
        Public Property geschlossen As Boolean

    End Class

    ''' <summary>
    ''' This mirrors one row of the grund table. StatusID 0 never comes from that table; GetStatus
    ''' and GetStatusById add it themselves as the plain working / clock-in status.
    ''' </summary>
    Public Class Status

        Public Property Bezeichnung As String
        Public Property StatusID As Integer
        Public Property color As String

        Public Property Aktiv As Boolean

        ''' <summary>
        ''' Filled from the istarbeitszeit column. GetBisherigeIstZeit counts only stamps whose
        ''' reason has istarbeitszeit = 1, or whose reason is 0 or NULL.
        ''' </summary>
        Public Property isisWorkingtime As Boolean
        Public Property bestaetigung As Boolean
        Public Property mobil As Boolean

    End Class

    Public Class Benutzergruppe

        Public Property Bezeichnung As String
        Public Property id As Integer
        Public Property color As String

    End Class

    ''' <summary>
    ''' One stamp recorded offline and sent to ImportCache. zeit must match "yyyyMMdd HH:mm:ss"
    ''' exactly or the entry is skipped. A negative statusid means clock-out instead of a new stamp.
    ''' </summary>
    Public Class UserStempel
        Public Property Userid As Integer
        Public Property statusid As Integer
        Public Property zeit As String


    End Class

    ''' <summary>
    ''' The ASMX runtime creates the service through this parameterless constructor. It does no
    ''' setup, so consumer, userVerified and the per-thread Benutzerid start at their declared
    ''' values.
    ''' </summary>
    Public Sub New()


    End Sub

    ''' <summary>
    ''' Rückgabe eines Mitarbeiter-Objekts
    ''' </summary>
    Private Function getMitarbeiterintern(MitarbeiterID As Integer) As Mitarbeiter

        ' The condition is pasted into the {0} slot of BasisQuery, which follows "m.Aktiv = 1", so
        ' it must begin with AND. For example, ID 42 gives "AND m.BenutzerId = 42".
        Dim condition = String.Format("AND m.BenutzerId = {0}", MitarbeiterID.ToString)
        ' Every query goes through sql.SqlDt with the "dbconnection" connection string. The result
        ' is a DataTable, and this method treats Nothing the same as "no matching row".
        Dim query = sql.SqlDt(String.Format(BasisQuery, condition), ConfigurationManager.ConnectionStrings("dbconnection").ConnectionString, "MSSQL")

        ' BasisQuery joins every open stamp of the employee, so one employee can produce several
        ' rows. Only row 0 is read here, and BasisQuery has no ORDER BY, so the server decides
        ' which row comes first.
        If query IsNot Nothing AndAlso query.Rows.Count > 0 Then

            Dim Mitarbeitergruppe = New Benutzergruppe() With {.Bezeichnung = CheckObject(query.Rows(0)("Gruppenbezeichnung")), .id = CheckObject(query.Rows(0)("gruppenid")), .color = CheckObject(query.Rows(0)("farbe"))}
            ' The numeric rechte column becomes a label via getRechteBezeichnung. The same value,
            ' converted from the string that CheckObject returns, is used both as the id and as
            ' the lookup key.
            Dim Mitarbeiterrechte = New Rechte With {.id = CheckObject(query.Rows(0)("rechte")), .Bezeichnung = getRechteBezeichnung(CheckObject(query.Rows(0)("rechte")))}
            Dim BenutzerNr As Integer = CheckObject(query.Rows(0)("BenutzerID"))

            ' This is the same rule as the Geschlossen column in BasisQuery: closed when an end
            ' exists or when no start exists. An employee with only an open clock-in therefore
            ' gets False.
            Dim GeschlossenAttribut = (CheckObject(query.Rows(0)("datum_end")) IsNot Nothing Or CheckObject(query.Rows(0)("datum")) Is Nothing)
            Dim Stempel = New Stempel() With {.geschlossen = GeschlossenAttribut, .Status = New Status() With {.Bezeichnung = CheckObject(query.Rows(0)("bezeichnung")), .StatusID = CheckObject(query.Rows(0)("grund"))}}

            ' CheckObject returns a String, and the implicit conversion to Date can throw. The Try
            ' falls back to the default Date so that one bad value does not abort the whole
            ' lookup.
            Dim tempstart As Date
            Try
                tempstart = CheckObject(query.Rows(0)("datum"))
            Catch ex As Exception
                tempstart = Nothing
            End Try

            ' Start is always assigned, so a row without a start still gets a value, namely the
            ' default Date converted from server-local time to UTC.
            Stempel.Start = tempstart.ToUniversalTime
            Dim tempende As Date
            Try
                tempende = CheckObject(query.Rows(0)("datum_end"))
            Catch ex As Exception
                tempende = Nothing
            End Try

            ' Ende is assigned only when a real end time was read. For an open clock-in BasisQuery
            ' yields a NULL Datum_End, so Ende stays Nothing and clients can tell the entry is
            ' running.
            If tempende <> Nothing Then Stempel.Ende = tempende.ToUniversalTime
            ' StempelID and Bild are not set here, because BasisQuery returns neither a stamp id
            ' nor the picture. Callers that need the stamp id use GetMitarbeiter2 instead.
            Dim Mitarbeiter = New Mitarbeiter() With {.benutzergruppe = Mitarbeitergruppe, .nachname = CheckObject(query.Rows(0)("nachname")), .vorname = CheckObject(query.Rows(0)("vorname")), .Recht = Mitarbeiterrechte, .MitarbeiterID = BenutzerNr, .winusername = CheckObject(query.Rows(0)("winusername")), .Stempel = Stempel}

            Return Mitarbeiter

        Else
            ' Nothing is returned both for an unknown ID and for an inactive employee, because
            ' BasisQuery always filters on m.Aktiv = 1.
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' SoapHeaderAttribute("consumer") makes the runtime deserialize the credential header into the
    ''' consumer field before the method body runs. That is what CheckUser depends on.
    ''' </summary>
    <WebMethod()> _
    <SoapDocumentMethod(Binding:="TestService")> _
    <SoapHeaderAttribute("consumer")> _
    Public Function GetMitarbeiter(MitarbeiterID As Integer) As Mitarbeiter

        Dim sw = New Stopwatch
        sw.Start()
        Dim Mitarbeiter As Mitarbeiter = Nothing

        ' Both branches end in getMitarbeiterintern. The only difference is whether the header
        ' credentials are checked again. Outside GetMitarbeiterListe the flag is False, so
        ' CheckUser runs, which also refreshes Benutzerid.
        If Not userVerified Then
            If Not CheckUser() Then
                ' A failed login returns Nothing, which the caller cannot tell apart from an
                ' unknown or inactive employee.
                Return Nothing
            Else
                Mitarbeiter = getMitarbeiterintern(MitarbeiterID)
            End If

        Else
            Mitarbeiter = getMitarbeiterintern(MitarbeiterID)
        End If
        sw.Stop()
        Return Mitarbeiter
    End Function

    <WebMethod()> _
    <SoapDocumentMethod(Binding:="TestService")> _
    <SoapHeaderAttribute("consumer")> _
    Public Function GetMitarbeiterByName(name As String, password As String) As Mitarbeiter

        ' This method does not consult the SOAP header; the name and password parameters are the
        ' credentials. SqlText doubles any quote, so a name like d'x becomes 'd''x' inside the
        ' literal.
        Dim condition = String.Format("AND m.winusername = '{0}'", SqlText(name))
        Dim query = sql.SqlDt(String.Format(BasisQuery, condition), ConfigurationManager.ConnectionStrings("dbconnection").ConnectionString, "MSSQL")

        If query IsNot Nothing AndAlso query.Rows.Count > 0 Then
            ' Column 0 of BasisQuery is BenutzerId. This guard stops a row whose BenutzerId is
            ' NULL from being turned into an employee.
            If Not IsDBNull(query.Rows(0)(0)) Then
                ' Exactly one row is required. Several rows, for example from several open stamps
                ' or duplicate user names, make the lookup return Nothing even when the password
                ' would match.
                If query.Rows.Count = 1 Then
                    ' The stored passwort column is decrypted with Entschlüsseln and compared to
                    ' the parameter with String.Equals, which is ordinal and case-sensitive. A
                    ' failed decryption yields Nothing, which never equals a non-null password.
                    If password.Equals(Entschlüsseln(query.Rows(0)("passwort"), "SYRINEX-Zeiterfassung")) Then

                        Dim Mitarbeitergruppe = New Benutzergruppe() With {.Bezeichnung = CheckObject(query.Rows(0)("Gruppenbezeichnung")), .id = CheckObject(query.Rows(0)("gruppenid")), .color = CheckObject(query.Rows(0)("Farbe"))}
                        Dim Mitarbeiterrechte = New Rechte With {.id = CheckObject(query.Rows(0)("rechte")), .Bezeichnung = getRechteBezeichnung(CheckObject(query.Rows(0)("rechte")))}
                        Dim Mitarbeiterid As Integer = CheckObject(query.Rows(0)("BenutzerId"))

                        Dim GeschlossenAttribut As Boolean
                        ' Unlike getMitarbeiterintern, this reads the precomputed Geschlossen
                        ' column. CheckObject gives "0" or "1", and the numeric comparison with 0
                        ' converts that string back to a number.
                        If CheckObject(query.Rows(0)("geschlossen")) = 0 Then
                            GeschlossenAttribut = False
                        Else
                            GeschlossenAttribut = True
                        End If

                        Dim Stempel = New Stempel() With {.geschlossen = GeschlossenAttribut, .Status = New Status() With {.Bezeichnung = CheckObject(query.Rows(0)("bezeichnung")), .StatusID = CheckObject(query.Rows(0)("grund"))}}
                        Dim tempstart As Date
                        Try
                            tempstart = CheckObject(query.Rows(0)("datum"))
                        Catch ex As Exception
                            tempstart = Nothing
                        End Try

                        Stempel.Start = tempstart.ToUniversalTime
                        Dim tempende As Date
                        Try
                            tempende = CheckObject(query.Rows(0)("datum_end"))
                        Catch ex As Exception
                            tempende = Nothing
                        End Try

                        If tempende <> Nothing Then Stempel.Ende = tempende.ToUniversalTime
                        Dim Mitarbeiter = New Mitarbeiter() With {.benutzergruppe = Mitarbeitergruppe, .nachname = CheckObject(query.Rows(0)("nachname")), .vorname = CheckObject(query.Rows(0)("vorname")), .Recht = Mitarbeiterrechte, .MitarbeiterID = Mitarbeiterid, .winusername = CheckObject(query.Rows(0)("winusername")), .Stempel = Stempel}

                        Return Mitarbeiter
                    Else
                        Return Nothing
                    End If

                Else
                    Return Nothing
                End If


            Else
                Return Nothing
            End If
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' This is not exposed as a web method; SetCloseLastEintrag2 calls it to find a concrete stamp
    ''' id. It reads the Stempel table directly. Because SQL Server sorts NULLs first in ascending
    ''' order, an open stamp (datum_end NULL) is the TOP 1 row whenever one exists. Otherwise the
    ''' row with the earliest end is returned.
    ''' </summary>
    Public Function GetMitarbeiter2(MitarbeiterID As Integer) As Mitarbeiter

        If CheckUser() Then

            ' datum_end is replaced by GETDATE() for open stamps, so the Ende field always gets a
            ' value. The raw end is kept separately as stempelende so that the open or closed
            ' decision below can still see the NULL.
            Dim query = sql.SqlDt(String.Format("Select TOP 1 
                                                               s.id,
                                                               m.vorname as vorname,
                                                               m.nachname as nachname,
                                                               m.benutzerID as 'BenutzerID',
                                                               m.rechte,
                                                               m.aktiv,
                                                               m.Bild,
                                                               s.datum, 
                                                               ISNULL(s.datum_end,getdate()) as datum_end, 
                                                               s.datum_end as 'stempelende', 
                                                               ISNULL(s.grund,0) as 'grund',
                                                               ISNULL(g.bezeichnung,'Eingestempelt') as 'bezeichnung',
                                                               gr.gruppenid,
                                                               gr.bezeichnung as 'Gruppenbezeichnung', 
                                                               gr.farbe as 'farbe' 
                                                           FROM Stempel s 
                                                               LEFT OUTER JOIN mitarbeiter m ON (m.BenutzerID = s.BenutzerID) 
                                                               LEFT OUTER JOIN grund g ON (g.id = s.Grund) 
                                                               LEFT OUTER JOIN Benutzergruppen gr ON (gr.gruppenid = m.gruppe) 
                                                           WHERE 
                                                               s.benutzerid = {0} 
                                                           ORDER BY 
                                                               s.datum_end ASC;", MitarbeiterID), ConfigurationManager.ConnectionStrings("dbconnection").ConnectionString, "MSSQL")

            ' An employee with no rows in Stempel gets Nothing here, even though the employee
            ' record exists.
            If query.Rows.Count > 0 AndAlso Not IsDBNull(query.Rows(0)(0)) Then

                If query.Rows.Count > 0 Then

                    Dim Mitarbeitergruppe = New Benutzergruppe() With {.Bezeichnung = CheckObject(query.Rows(0)("Gruppenbezeichnung")), .id = CheckObject(query.Rows(0)("gruppenid")), .color = CheckObject(query.Rows(0)("farbe"))}
                    Dim Mitarbeiterrechte = New Rechte With {.id = CheckObject(query.Rows(0)("rechte")), .Bezeichnung = getRechteBezeichnung(CheckObject(query.Rows(0)("rechte")))}
                    Dim BenutzerNr As Integer = CheckObject(query.Rows(0)("BenutzerID"))
                    Dim GeschlossenAttribut As Boolean

                    ' A NULL stempelende becomes Nothing through CheckObject, and that marks the
                    ' stamp as still open. Any real end time marks it as closed.
                    If CheckObject(query.Rows(0)("stempelende")) = Nothing Then
                        GeschlossenAttribut = False
                    Else
                        GeschlossenAttribut = True
                    End If

                    ' StempelID comes from s.id. SetCloseLastEintrag2 relies on this to close
                    ' exactly that row. For an open stamp, Ende holds the query time rather than a
                    ' stored end.
                    Dim Stempel = New Stempel() With {.StempelID = CheckObject(query.Rows(0)("id")), .Start = CheckObject(CDate(query.Rows(0)("datum")).ToUniversalTime()), .geschlossen = GeschlossenAttribut, .Ende = CheckObject(CDate(query.Rows(0)("datum_end")).ToUniversalTime()), .Status = New Status() With {.Bezeichnung = CheckObject(query.Rows(0)("bezeichnung")), .StatusID = CheckObject(query.Rows(0)("grund"))}}
                    ' The picture is passed through checkbild so that a NULL column becomes
                    ' Nothing instead of failing the cast to Byte(). winusername is not queried
                    ' here and stays Nothing.
                    Dim Mitarbeiter = New Mitarbeiter() With {.Bild = checkbild(query.Rows(0)("Bild")), .benutzergruppe = Mitarbeitergruppe, .nachname = CheckObject(query.Rows(0)("nachname")), .vorname = CheckObject(query.Rows(0)("vorname")), .Recht = Mitarbeiterrechte, .MitarbeiterID = BenutzerNr, .Stempel = Stempel}
                    Return Mitarbeiter

                Else
                    Return Nothing
                End If
            Else
                Return Nothing
            End If

        Else
            Return Nothing
        End If

    End Function


    <WebMethod()> _
    <SoapDocumentMethod(Binding:="TestService")> _
    <SoapHeaderAttribute("consumer")> _
    Public Function GetMitarbeiterListe() As Mitarbeiter()

        Dim sw As Stopwatch = New Stopwatch
        Dim Mitarbeiterliste As List(Of Mitarbeiter) = New List(Of Mitarbeiter)
        If CheckUser() Then
            ' The flag stays True only while the list is being built, and it is reset just before
            ' the successful return.
            userVerified = True

            ' The stopwatch times only the database query and row mapping, not the authentication
            ' step.
            sw.Start()

            ' The query has the same shape as BasisQuery, but without passwort and rechte, with
            ' BenutzerID 0 excluded and sorted by first and last name. For each active employee,
            ' the current state is an open clock-in if one exists, else an appointment that covers
            ' now, else a current series. Example: with no open stamp but an appointment from
            ' 09:00 to 17:00 covering now, Datum = 09:00, Datum_End = 17:00 and Geschlossen = 1.
            Dim query = sql.SqlDt("/* Finale Abfrage mit JOINS auf Grund und Benutzergruppen */
SELECT
  BenutzerId, 
  Vorname, 
  nachname,
  winusername,
  Datum,
  Datum_End,
  (CASE
     WHEN Datum IS NULL OR Datum_End IS NOT NULL THEN
       1
     ELSE
       0
   END) AS Geschlossen,
  ISNULL(g.ID, 0) AS Grund,
  ISNULL(g.Bezeichnung, 'Eingestempelt') AS Bezeichnung,
  gr.gruppenid, 
  gr.bezeichnung AS Gruppenbezeichnung, 
  gr.farbe AS Farbe  
FROM(
  /* Abfrage mit den reduzierten Spalten, Werte nach Priorität:
     - Eingestempelt
     - Tagestermin
     - Tagesübergreifender Termin */
  SELECT
    BenutzerId, 
    Vorname, 
    nachname,
    winusername,
    gruppe,
    (CASE 
       WHEN datum IS NOT NULL THEN
         datum
       ELSE
         CASE
           WHEN Anfang IS NOT NULL THEN
             Anfang
           ELSE
             SerieStart
         END
     END) AS Datum,
     (CASE
       WHEN datum IS NOT NULL THEN
        NULL
       ELSE
         CASE
           WHEN Ende IS NOT NULL THEN
             Ende
           ELSE
             SerieEnde
         END
      END) AS Datum_End,
     (CASE
       WHEN datum IS NOT NULL THEN
         grund
       ELSE
         CASE
           WHEN Anfang IS NOT NULL THEN
             TerminGrund
           ELSE
             SerieGrund
         END
      END) AS GrundID
  FROM (
    /* Gruppierte Abfrage, Kriterien in eigenen Spalten */
    SELECT
      m.BenutzerId, 
      m.Vorname, 
      m.nachname,
      m.winusername,
      m.gruppe,
      d1.datum,
      d1.grund,
      d2.SerieStart,
      d2.SerieEnde,
      d2.Grund As SerieGrund,
      d3.Anfang,
      d3.Ende,
      d3.TerminGrund
    FROM
      Mitarbeiter m
      LEFT JOIN(
        SELECT
          BenutzerId,
          datum,
          grund
        FROM
          Stempel
        WHERE
          datum_end IS NULL
      ) d1 ON d1.BenutzerId = m.BenutzerId
      /* Priorisieren der Serien nach
         - kleinstem Endzeitpunkt
         - größtem Startzeitpunkt 
         - Grund */
      OUTER APPLY(
        SELECT TOP 1      
          Grund,      
          (SELECT 
             MIN(Datum) 
           FROM 
             Stempel 
           WHERE 
             Verkettung = s.verkettung
          ) AS SerieStart,
          (SELECT 
             MAX(datum_end) 
           FROM 
             Stempel 
           WHERE 
             Verkettung = s.verkettung
          ) AS SerieEnde    
          FROM
            Stempel s
          WHERE
            verkettung IS NOT NULL
            AND BenutzerID = m.BenutzerID
            AND getdate() BETWEEN(
              SELECT 
                MIN(Datum) 
              FROM 
                Stempel 
              WHERE 
                Verkettung = s.verkettung
            )
            AND(
              SELECT 
                MAX(datum_end) 
              FROM 
                Stempel 
              WHERE 
                Verkettung = s.verkettung
           ) 
         ORDER BY
           SerieEnde, SerieStart DESC, Grund
      ) d2  
      /* Priorisieren der Tagestermine nach
         - kleinstem Endzeitpunkt
         - größtem Startzeitpunkt 
         - Grund */
      OUTER APPLY(
          SELECT TOP 1
            datum AS Anfang,
            datum_end AS Ende,
            Grund AS TerminGrund
          FROM
            Stempel S
          WHERE 
            verkettung IS NULL 
            AND datum_end IS NOT NULL
            AND BenutzerID = m.BenutzerID
            AND getdate() BETWEEN datum AND datum_end
          ORDER BY 
            datum_end, datum DESC, Grund
      ) d3
    WHERE
      m.Aktiv = 1
      AND m.BenutzerID <> 0
    ) X 
  ) S
  LEFT JOIN 
    Grund g ON g.id = S.GrundID
  LEFT JOIN
    Benutzergruppen gr ON gr.gruppenid = S.gruppe
ORDER BY
  vorname,
  nachname;", ConfigurationManager.ConnectionStrings("dbconnection").ConnectionString, "MSSQL")

            ' A Nothing result is not treated as an error. The method then returns an empty array,
            ' which differs from the Nothing returned on failed authentication.
            If query Is Nothing Then

            Else
                If query.Rows.Count > 0 Then
                    For j = 0 To query.Rows.Count - 1
                        Dim Mitarbeitergruppe As Benutzergruppe = New Benutzergruppe() With {.Bezeichnung = CheckObject(query.Rows(j)("Gruppenbezeichnung")), .id = CheckObject(query.Rows(j)("gruppenid")), .color = CheckObject(query.Rows(j)("Farbe"))}
                        Dim Mitarbeiterid As Integer = CheckObject(query.Rows(j)("BenutzerId"))
                        ' This is the same open or closed rule as in getMitarbeiterintern. Or
                        ' evaluates both CheckObject calls every time.
                        Dim GeschlossenAttribut As Boolean = (CheckObject(query.Rows(j)("Datum_end")) IsNot Nothing Or CheckObject(query.Rows(j)("Datum")) Is Nothing)
                        Dim Stempel = New Stempel() With {.geschlossen = GeschlossenAttribut, .Status = New Status() With {.Bezeichnung = CheckObject(query.Rows(j)("Bezeichnung")), .StatusID = CheckObject(query.Rows(j)("Grund"))}}

                        Dim tempstart As Date
                        Try
                            tempstart = CheckObject(query.Rows(j)("Datum"))
                        Catch ex As Exception
                            tempstart = Nothing
                        End Try

                        Stempel.Start = tempstart.ToUniversalTime
                        Dim tempende As Date
                        Try
                            tempende = CheckObject(query.Rows(j)("Datum_end"))
                        Catch ex As Exception
                            tempende = Nothing
                        End Try

                        If tempende <> Nothing Then Stempel.Ende = tempende.ToUniversalTime

                        ' Recht is left unset for list entries because this query does not select
                        ' the rechte column.
                        Dim Mitarbeiter = New Mitarbeiter() With {.benutzergruppe = Mitarbeitergruppe, .nachname = CheckObject(query.Rows(j)("nachname")), .vorname = CheckObject(query.Rows(j)("Vorname")), .MitarbeiterID = Mitarbeiterid, .winusername = CheckObject(query.Rows(j)("winusername")), .Stempel = Stempel}

                        Mitarbeiterliste.Add(Mitarbeiter)
                    Next
                End If
            End If
            userVerified = False
            Return Mitarbeiterliste.ToArray
        Else
            Return Nothing
        End If
    End Function

    <WebMethod()> _
    <SoapDocumentMethod(Binding:="TestService")> _
    <SoapHeaderAttribute("consumer")> _
    Public Function SetCloseLastEintrag3(_Mitarbeiter As Integer, zeitende As String) As Boolean

        If CheckUser() Then

            ' This closes every open stamp of the employee that started before zeitende, and sets
            ' the end to that text. SQL Server converts the text for the comparison and the
            ' assignment. It returns True whether or not any row changed.
            sql.SqlSET(String.Format("UPDATE stempel SET Datum_End = '{1}' WHERE datum_end IS NULL AND datum < '{1}' AND benutzerID ={0};", _Mitarbeiter, SqlText(zeitende)), ConfigurationManager.ConnectionStrings("dbconnection").ConnectionString, "MSSQL")
            Return True
        Else
            Return False
        End If

    End Function

    <WebMethod()> _
    <SoapDocumentMethod(Binding:="TestService")> _
    <SoapHeaderAttribute("consumer")> _
    Public Function SetCloseLastEintrag2(_Mitarbeiter As Integer) As Boolean

        If CheckUser() Then
            ' GetMitarbeiter2 returns the open stamp first if there is one. When the employee has
            ' no stamps at all, there is nothing to close and the call counts as success.
            Dim Mitarbeiter = Me.GetMitarbeiter2(_Mitarbeiter)
            If Mitarbeiter Is Nothing Then Return True
            ' The count tells whether the stamp id from GetMitarbeiter2 refers to an open entry.
            ' When the count is 0, that id belongs to an already closed stamp.
            Dim query_check = sql.SqlDt(String.Format("SELECT COUNT(id) FROM stempel WHERE datum_end is NULL AND benutzerID = {0};", Mitarbeiter.MitarbeiterID), ConfigurationManager.ConnectionStrings("dbconnection").ConnectionString, "MSSQL")

            ' COUNT always returns exactly one row, so Rows(0) exists whenever the query ran.
            Dim anz As Integer = query_check.Rows(0)(0)
            If anz > 0 Then

                ' Only the single stamp id picked by GetMitarbeiter2 is closed, with the server's
                ' current time. If several stamps are open, the others stay open. The datum_end IS
                ' NULL guard leaves an already closed row untouched.
                sql.SqlSET(String.Format("UPDATE stempel SET Datum_End = GETDATE() WHERE datum_end IS NULL AND ID ={0};", Mitarbeiter.Stempel.StempelID), ConfigurationManager.ConnectionStrings("dbconnection").ConnectionString, "MSSQL")
                Return True
            Else
                Return True
            End If
        Else
            Return False
        End If

    End Function

    <WebMethod()> _
    <SoapDocumentMethod(Binding:="TestService")> _
    <SoapHeaderAttribute("consumer")> _
    Public Function SetCloseLastEintrag(_Mitarbeiter As Mitarbeiter) As Boolean
        If Not CheckUser() Then
            Return False
        End If
        ' This collects the ids of every open stamp of the employee. Only MitarbeiterID is read
        ' from the passed object, so a client may send an otherwise empty Mitarbeiter.
        Dim query_check = sql.SqlDt(String.Format("SELECT id FROM stempel WHERE datum_end is NULL AND benutzerID = {0};", _Mitarbeiter.MitarbeiterID), ConfigurationManager.ConnectionStrings("dbconnection").ConnectionString, "MSSQL")
        If query_check.Rows.Count > 0 Then
            For i = 0 To query_check.Rows.Count - 1
                ' Each open stamp is closed in its own UPDATE with the server time. The repeated
                ' datum_end IS NULL condition keeps a row that was closed in the meantime from
                ' being overwritten. The result is True whether zero or many rows were open.
                sql.SqlSET(String.Format("UPDATE stempel SET Datum_End = GETDATE() WHERE datum_end IS NULL AND id = {0};", query_check.Rows(i)(0)), ConfigurationManager.ConnectionStrings("dbconnection").ConnectionString, "MSSQL")
            Next
            Return True
        Else
            Return True
        End If


    End Function

    <WebMethod()> _
    <SoapDocumentMethod(Binding:="TestService")> _
    <SoapHeaderAttribute("consumer")> _
    Public Function GetBenutzergruppen() As Benutzergruppe()
        ' An empty Benutzergruppen table returns Nothing rather than an empty array, exactly like
        ' a failed authentication.
        If CheckUser() Then
            Dim query As DataTable
            query = sql.SqlDt("SELECT Bezeichnung,farbe,gruppenID FROM Benutzergruppen;", ConfigurationManager.ConnectionStrings("dbconnection").ConnectionString, "MSSQL")
            Dim Benutzergruppenliste As List(Of Benutzergruppe) = New List(Of Benutzergruppe)
            If query.Rows.Count > 0 Then
                For j = 0 To query.Rows.Count - 1
                    Dim Arbeitszeiteinstellungenlist As Benutzergruppe = New Benutzergruppe() With {.Bezeichnung = CheckObject(query.Rows(j)("Bezeichnung")), .color = CheckObject(query.Rows(j)("farbe")), .id = CheckObject(query.Rows(j)("gruppenID"))}
                    Benutzergruppenliste.Add(Arbeitszeiteinstellungenlist)
                Next
                Return Benutzergruppenliste.ToArray
            Else
                Return Nothing
            End If
        Else
            Return Nothing
        End If
    End Function

    <WebMethod()> _
    <SoapDocumentMethod(Binding:="TestService")> _
    <SoapHeaderAttribute("consumer")> _
    Public Function GetStatus() As Status()

        ' This method does not call CheckUser. Any exception, including a failed CType on a NULL
        ' column, is caught and turned into Nothing.
        Try
            Dim query = sql.SqlDt("SELECT * FROM grund;", ConfigurationManager.ConnectionStrings("dbconnection").ConnectionString, "MSSQL")
            Dim StatusListe = New List(Of Status)
            If query.Rows.Count > 0 Then
                For j = 0 To query.Rows.Count - 1
                    ' The synthetic status 0 ("Arbeiten") is added once, before the first database
                    ' row. For example, three rows in grund produce an array of four. An empty
                    ' table returns Nothing and omits status 0 as well.
                    If j = 0 Then
                        StatusListe.Add(New Status() With {.StatusID = 0, .Bezeichnung = "Arbeiten", .Aktiv = True, .color = Nothing, .isisWorkingtime = True, .bestaetigung = False, .mobil = True})
                    End If
                    StatusListe.Add(New Status() With {.StatusID = CType(query.Rows(j)("id"), Integer), .Bezeichnung = CType(query.Rows(j)("Bezeichnung"), String), .Aktiv = CType(query.Rows(j)("aktiv"), Boolean), .color = CType(query.Rows(j)("farbe"), String), .isisWorkingtime = CType(query.Rows(j)("istarbeitszeit"), Boolean), .bestaetigung = CType(query.Rows(j)("bestaetigung"), Boolean), .mobil = CType(query.Rows(j)("mobil"), Boolean)})
                Next

                Return StatusListe.ToArray
            Else
                Return Nothing
            End If
        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    <WebMethod()> _
    <SoapDocumentMethod(Binding:="TestService")> _
    <SoapHeaderAttribute("consumer")> _
    Public Function GetStatusById(id As Integer) As Status


        Dim query As DataTable
        ' The query runs before the id check, but for id 0 its result is not read. Status 0 is
        ' answered from the constant below with the label "Einstempeln/Ausstempeln".
        query = sql.SqlDt(String.Format("SELECT * FROM grund WHERE id = {0};", id), ConfigurationManager.ConnectionStrings("dbconnection").ConnectionString, "MSSQL")

        Dim Status = New Status
        If id = 0 Then
            Status = New Status() With {.StatusID = 0, .Bezeichnung = "Einstempeln/Ausstempeln", .Aktiv = True, .color = Nothing, .isisWorkingtime = True, .bestaetigung = False, .mobil = True}
            Return Status
        Else
            If query.Rows.Count > 0 Then

                ' If several grund rows share the id, the loop keeps the last one.
                For j = 0 To query.Rows.Count - 1
                    Status = New Status() With {.StatusID = CType(query.Rows(j)("id"), Integer), .Bezeichnung = CType(query.Rows(j)("Bezeichnung"), String), .Aktiv = CType(query.Rows(j)("aktiv"), Boolean), .color = CType(query.Rows(j)("farbe"), String), .isisWorkingtime = CType(query.Rows(j)("istarbeitszeit"), Boolean), .bestaetigung = CType(query.Rows(j)("bestaetigung"), Boolean), .mobil = CType(query.Rows(j)("mobil"), Boolean)}
                Next
                Return Status
            Else
                ' An unknown non-zero id returns Nothing.
                Return Nothing
            End If
        End If

    End Function

    <WebMethod()> _
    <SoapDocumentMethod(Binding:="TestService")> _
    <SoapHeaderAttribute("consumer")> _
    Public Function SetStempelEintrag(_Mitarbeiter As Mitarbeiter, _Status As Status, _Zeit As String) As Boolean

        ' CheckUser must run first, because it sets Benutzerid for the permission check that
        ' follows.
        If Not CheckUser() Then
            Return False
        End If

        ' Callers may stamp for themselves. If user 7 logs in, a stamp for 7 is written, while a
        ' stamp for 9 is refused unless the logged-in id is 0.
        If _Mitarbeiter.MitarbeiterID = Benutzerid Then

            ' In Visual Basic, comparing a String with Nothing is also True for an empty string.
            ' So both a missing and an empty _Zeit use the database server's GETDATE() instead of
            ' a client time.
            If _Zeit = Nothing Then
                Select Case _Status.bestaetigung
                    Case 1
                        sql.SqlSET(String.Format("INSERT INTO Stempel (BenutzerID, Datum, Grund,sichtbar) VALUES ({0},GETDATE(),{1},0);", _Mitarbeiter.MitarbeiterID, _Status.StatusID), ConfigurationManager.ConnectionStrings("dbconnection").ConnectionString, "MSSQL")
                    Case Else
                        sql.SqlSET(String.Format("INSERT INTO Stempel (BenutzerID, Datum, Grund,sichtbar) VALUES ({0},GETDATE(),{1},1);", _Mitarbeiter.MitarbeiterID, _Status.StatusID), ConfigurationManager.ConnectionStrings("dbconnection").ConnectionString, "MSSQL")
                End Select
                Return True
            Else
                ' A client-supplied time is written as a quoted literal after SqlText has doubled
                ' its quotes, and SQL Server converts it to a datetime.
                Select Case _Status.bestaetigung
                    Case 1
                        sql.SqlSET(String.Format("INSERT INTO Stempel (BenutzerID, Datum, Grund,sichtbar) VALUES ({0},'{2}',{1},0);", _Mitarbeiter.MitarbeiterID, _Status.StatusID, SqlText(_Zeit)), ConfigurationManager.ConnectionStrings("dbconnection").ConnectionString, "MSSQL")
                    Case Else
                        sql.SqlSET(String.Format("INSERT INTO Stempel (BenutzerID, Datum, Grund,sichtbar) VALUES ({0},'{2}',{1},1);", _Mitarbeiter.MitarbeiterID, _Status.StatusID, SqlText(_Zeit)), ConfigurationManager.ConnectionStrings("dbconnection").ConnectionString, "MSSQL")
                End Select

                Return True
            End If
        ElseIf Benutzerid = 0 Then

            If _Zeit = Nothing Then
                Select Case _Status.bestaetigung
                    Case 1
                        sql.SqlSET(String.Format("INSERT INTO Stempel (BenutzerID, Datum, Grund,sichtbar) VALUES ({0},GETDATE(),{1},0);", _Mitarbeiter.MitarbeiterID, _Status.StatusID), ConfigurationManager.ConnectionStrings("dbconnection").ConnectionString, "MSSQL")
                    Case Else
                        sql.SqlSET(String.Format("INSERT INTO Stempel (BenutzerID, Datum, Grund,sichtbar) VALUES ({0},GETDATE(),{1},1);", _Mitarbeiter.MitarbeiterID, _Status.StatusID), ConfigurationManager.ConnectionStrings("dbconnection").ConnectionString, "MSSQL")
                End Select
                Return True
            Else
                Select Case _Status.bestaetigung
                    Case 1
                        sql.SqlSET(String.Format("INSERT INTO Stempel (BenutzerID, Datum, Grund,sichtbar) VALUES ({0},'{2}',{1},0);", _Mitarbeiter.MitarbeiterID, _Status.StatusID, SqlText(_Zeit)), ConfigurationManager.ConnectionStrings("dbconnection").ConnectionString, "MSSQL")
                    Case Else
                        sql.SqlSET(String.Format("INSERT INTO Stempel (BenutzerID, Datum, Grund,sichtbar) VALUES ({0},'{2}',{1},1);", _Mitarbeiter.MitarbeiterID, _Status.StatusID, SqlText(_Zeit)), ConfigurationManager.ConnectionStrings("dbconnection").ConnectionString, "MSSQL")
                End Select

                Return True
            End If
        Else
            ' Any other mismatch writes nothing and reports False.
            Return False
        End If

    End Function

    ''' <summary>
    ''' This is the insert logic of SetStempelEintrag2 working on plain ids. It has no CheckUser of
    ''' its own, so it relies on the caller having authenticated in the same request, which sets
    ''' Benutzerid.
    ''' </summary>
    Private Function SetStempelEintrag2Extracted(_Mitarbeiter As Integer, _Status As Integer, _Zeit As String, bestaetigung As Boolean, title As String) As Boolean

        ' Status 0 is the plain clock-in, which has no grund row, so the confirmation flag is
        ' forced to False without a lookup.
        If _Status = 0 Then
            bestaetigung = 0
        Else
            ' The flag comes from grund.bestaetigung for the given status. If no row exists or the
            ' value is NULL, the flag keeps the value the caller passed in, which
            ' SetStempelEintrag2 passes as False.
            Dim bestaetigung_query = sql.SqlDt("SELECT bestaetigung FROM grund WHERE ID =" & _Status, ConfigurationManager.ConnectionStrings("dbconnection").ConnectionString, "MSSQL")
            If bestaetigung_query.Rows.Count > 0 AndAlso Not IsDBNull(bestaetigung_query.Rows(0)(0)) Then
                If bestaetigung_query.Rows.Count > 0 Then
                    bestaetigung = CType(bestaetigung_query.Rows(0)(0), Boolean)
                End If
            End If
        End If

        ' This is the same permission rule as SetStempelEintrag: the employee's own id, or any id
        ' when the logged-in Benutzerid is 0. Otherwise it returns False without writing.
        If _Mitarbeiter = Benutzerid Then

            If _Zeit = Nothing Then


                Select Case bestaetigung
                    Case 1
                        sql.SqlSET(String.Format("INSERT INTO Stempel (BenutzerID, Datum, Grund,sichtbar) VALUES ({0},GETDATE(),{1},0);", _Mitarbeiter, _Status), ConfigurationManager.ConnectionStrings("dbconnection").ConnectionString, "MSSQL")
                    Case Else
                        sql.SqlSET(String.Format("INSERT INTO Stempel (BenutzerID, Datum, Grund,sichtbar) VALUES ({0},GETDATE(),{1},1);", _Mitarbeiter, _Status), ConfigurationManager.ConnectionStrings("dbconnection").ConnectionString, "MSSQL")
                End Select
                Return True
            Else
                Select Case bestaetigung
                    Case 1
                        sql.SqlSET(String.Format("INSERT INTO Stempel (BenutzerID, Datum, Grund,sichtbar) VALUES ({0},'{2}',{1},0);", _Mitarbeiter, _Status, SqlText(_Zeit)), ConfigurationManager.ConnectionStrings("dbconnection").ConnectionString, "MSSQL")
                    Case Else
                        sql.SqlSET(String.Format("INSERT INTO Stempel (BenutzerID, Datum, Grund,sichtbar) VALUES ({0},'{2}',{1},1);", _Mitarbeiter, _Status, SqlText(_Zeit)), ConfigurationManager.ConnectionStrings("dbconnection").ConnectionString, "MSSQL")
                End Select
                Return True
            End If
        ElseIf Benutzerid = 0 Then

            If _Zeit = Nothing Then
                Select Case bestaetigung
                    Case 1
                        sql.SqlSET(String.Format("INSERT INTO Stempel (BenutzerID, Datum, Grund,sichtbar) VALUES ({0},GETDATE(),{1},0);", _Mitarbeiter, _Status), ConfigurationManager.ConnectionStrings("dbconnection").ConnectionString, "MSSQL")
                    Case Else
                        sql.SqlSET(String.Format("INSERT INTO Stempel (BenutzerID, Datum, Grund,sichtbar) VALUES ({0},GETDATE(),{1},1);", _Mitarbeiter, _Status), ConfigurationManager.ConnectionStrings("dbconnection").ConnectionString, "MSSQL")
                End Select
                Return True
            Else
                Select Case bestaetigung
                    Case 1
                        sql.SqlSET(String.Format("INSERT INTO Stempel (BenutzerID, Datum, Grund,sichtbar) VALUES ({0},'{2}',{1},0);", _Mitarbeiter, _Status, SqlText(_Zeit)), ConfigurationManager.ConnectionStrings("dbconnection").ConnectionString, "MSSQL")
                    Case Else
                        sql.SqlSET(String.Format("INSERT INTO Stempel (BenutzerID, Datum, Grund,sichtbar) VALUES ({0},'{2}',{1},1);", _Mitarbeiter, _Status, SqlText(_Zeit)), ConfigurationManager.ConnectionStrings("dbconnection").ConnectionString, "MSSQL")
                End Select
                Return True
            End If
        Else
            Return False
        End If
    End Function

    <WebMethod()> _
    <SoapDocumentMethod(Binding:="TestService")> _
    <SoapHeaderAttribute("consumer")> _
    Public Function SetStempelEintrag2(_Mitarbeiter As Integer, _Status As Integer, _Zeit As String) As Boolean

        ' The order matters. Authenticate, load the employee, close every open stamp, then insert
        ' the new one. Inserting first would leave the new stamp open and then have it closed
        ' immediately by SetCloseLastEintrag.
        Dim sw = New Stopwatch
        sw.Start()

        Dim retVal As Boolean = False

        If CheckUser() Then
            Dim MitarbeiterObjekt = GetMitarbeiter(_Mitarbeiter)
            ' GetMitarbeiter goes through BasisQuery with m.Aktiv = 1, so unknown or inactive
            ' employees are refused before anything is written.
            If MitarbeiterObjekt Is Nothing Then Return False
            ' The return value is ignored. SetCloseLastEintrag runs CheckUser again, which sets
            ' Benutzerid to the same value.
            SetCloseLastEintrag(MitarbeiterObjekt)
            retVal = SetStempelEintrag2Extracted(_Mitarbeiter, _Status, _Zeit, False, "===EXIT Public Function SetStempelEintrag2(ByVal _Mitarbeiter As Integer, ByVal _Status As Integer, ByVal _Zeit As String) As Boolean")

        End If

        sw.Stop()

        Return retVal

    End Function

    <WebMethod()> _
    <SoapDocumentMethod(Binding:="TestService")> _
    <SoapHeaderAttribute("consumer")> _
    Public Function ImportCache(stempelarray As UserStempel()) As Boolean

        ' Each entry is processed and written on its own, with no surrounding transaction. Entries
        ' written before an exception stay in the database even though the method then returns
        ' False.
        Dim retval As Boolean = False
        Try

            For Each Stempel In stempelarray

                Dim tempdate As DateTime
                ' TryParseExact yields a DateTime of unspecified kind. ToLocalTime treats that as
                ' UTC, so the client is expected to send UTC. For example, 07:30:00 on a server at
                ' UTC+1 is stored as 08:30:00. Entries that fail to parse are skipped silently.
                If DateTime.TryParseExact(Stempel.zeit, "yyyyMMdd HH:mm:ss", Nothing, Globalization.DateTimeStyles.None, tempdate) Then
                    Dim tempzeit = tempdate.ToLocalTime.ToString("yyyyMMdd HH:mm:ss")
                    ' SetStempelEintrag3 authenticates, closes the earlier open stamp at this time
                    ' and, for non-negative status values, inserts the entry with the offline
                    ' note. It returns the new id, or 0 when nothing was inserted.
                    Dim StempelID = SetStempelEintrag3(Stempel.Userid, Stempel.statusid, tempzeit, "***** Dieser Datensatz wurde offline angelegt und später importiert! *****")

                    ' Only the last array element gets this extra step. If a stamp that started
                    ' later than the imported time is still open on the server, the newly inserted
                    ' entry is ended at that later start so that it does not stay open. For
                    ' example, an import at 08:30 and an open server stamp from 09:00 give the
                    ' import an end of 09:00.
                    If stempelarray.Last Is Stempel Then
                        ' A negative status only closes stamps and inserts nothing, so there is no
                        ' new id to update.
                        If Stempel.statusid >= 0 Then

                            Dim query_start_datum_end = sql.SqlDt(String.Format("SELECT 
                                                    s.id,
                                                    s.datum,
                                                    s.datum_end
                                                 FROM 
                                                    Stempel s
                                                 WHERE
                                                    benutzerid = {0} AND
                                                    '{1}' < s.datum AND s.datum_end IS NULL;", Stempel.Userid, tempzeit), ConfigurationManager.ConnectionStrings("dbconnection").ConnectionString, "MSSQL")

                            If query_start_datum_end IsNot Nothing AndAlso query_start_datum_end.Rows.Count > 0 Then
                                ' Column 1 of the lookup is s.datum, the start of the later open
                                ' stamp, and it becomes the end of the imported stamp.
                                sql.SqlSET(String.Format("UPDATE stempel SET datum_end = '{0}' WHERE id = {1};", query_start_datum_end.Rows(0)(1), StempelID), ConfigurationManager.ConnectionStrings("dbconnection").ConnectionString, "MSSQL")
                            End If

                        End If
                    End If

                End If

            Next
            ' True means no exception occurred, not that every entry was imported, because
            ' unparsable times are skipped without notice.
            retval = True

        Catch ex As Exception
            retval = False

        End Try
        Return retval
    End Function

    ''' <summary>
    ''' This is not a web method; ImportCache calls it. It first closes the open stamp that began
    ''' before _Zeit by ending it at _Zeit. Then it either closes all remaining earlier open stamps
    ''' (negative status) or inserts a new visible stamp carrying infotext as its note. It returns
    ''' the inserted id, or 0 in every other case.
    ''' </summary>
    Public Function SetStempelEintrag3(_Mitarbeiter As Integer, _Status As Integer, _Zeit As String, infotext As String) As Integer

        If CheckUser() Then
            Dim stempel_result As DataTable = sql.SqlDt(String.Format("SELECT 
                                                    s.id,
                                                    s.datum,
                                                    s.datum_end
                                                 FROM 
                                                    Stempel s
                                                 WHERE
                                                    s.benutzerid = {0} AND
                                                    '{1}' > s.datum AND s.datum_end IS NULL ", _Mitarbeiter, SqlText(_Zeit)), ConfigurationManager.ConnectionStrings("dbconnection").ConnectionString, "MSSQL")

            ' Only the first matching open stamp is closed here. Any further open stamps that
            ' started before _Zeit are handled by SetCloseLastEintrag3 in the negative-status
            ' branch.
            If stempel_result IsNot Nothing AndAlso stempel_result.Rows.Count > 0 Then

                Dim stempel_id As Integer = stempel_result.Rows(0)(0)
                sql.SqlSET(String.Format("UPDATE stempel SET datum_end = '{0}' WHERE id = {1};", SqlText(_Zeit), stempel_id), ConfigurationManager.ConnectionStrings("dbconnection").ConnectionString, "MSSQL")
            End If

            If _Status < 0 Then
                ' A negative status is the clock-out marker. No new stamp is created, and the
                ' method falls through to return 0.
                Me.SetCloseLastEintrag3(_Mitarbeiter, _Zeit)
            Else
                ' OUTPUT Inserted.ID makes the INSERT return the new id as a one-row result set,
                ' which is why SqlDt rather than SqlSET is used here.
                Dim query = sql.SqlDt(String.Format("INSERT INTO stempel (BenutzerID, Datum, Grund,sichtbar,notiz) OUTPUT Inserted.ID VALUES ({0},'{1}',{2},{3},'{4}');", _Mitarbeiter, SqlText(_Zeit), _Status, 1, SqlText(infotext)), ConfigurationManager.ConnectionStrings("dbconnection").ConnectionString, "MSSQL")
                If query IsNot Nothing AndAlso query.Rows.Count > 0 Then
                    Return query.Rows(0)(0)
                End If
            End If
            Return 0
        Else
            Return 0
        End If

    End Function

    <WebMethod()> _
    <SoapDocumentMethod(Binding:="TestService")> _
    <SoapHeaderAttribute("consumer")> _
    Public Function GetBisherigeIstZeit(Benutzerid As Integer) As Integer

        Dim retval As Integer = 0
        If Not CheckUser() Then
            Return retval
        End If
        ' The query counts only stamps that ended today, are visible and have a working-time
        ' reason, 0 or NULL. A start before midnight is clipped to midnight. For example, 22:00
        ' yesterday to 02:00 today adds 7200 seconds, and 08:00 to 12:00 adds 14400. Open stamps
        ' are not counted until they are closed.
        Dim query As DataTable = sql.SqlDt(String.Format("SELECT  
                                              ISNULL(SUM(
                                                DATEDIFF(
	                                              second,
	                                              (CASE 
	                                                 WHEN 
		                                               s.Datum > DATEADD(day, DATEDIFF(day, 0, GETDATE()), 0) 
		                                             THEN 
		                                               s.Datum 
		                                             ELSE
		                                               /* Hat vor Mitternacht begonnen? Dann auf Mitternacht setzen -> nur heutiger Tagesanteil */ 
		                                               DATEADD(day, DATEDIFF(day, 0, GETDATE()), 0) 
	                                               END), 
	                                               s.Datum_End)),0) AS Arbeitssekunden
                                            FROM
                                              stempel s
                                              LEFT JOIN
                                                Grund g ON g.ID = s.Grund
                                            WHERE
                                              /* Eigentlich unnötig, aber besser verständlich */
                                              Datum_End IS NOT NULL
                                              /* Hat heute nach Mitternacht geendet */
                                              /* VERALTET!!!!! AND Datum_End > DATEADD(day, DATEDIFF(day, 0, GETDATE()), 0) */
                                              AND Datum_End BETWEEN CAST(CONVERT(CHAR(8), GETDATE(), 112) + ' 00:00:00' AS DATETIME) AND CAST(CONVERT(CHAR(8), GETDATE(), 112) + ' 23:59:59' AS DATETIME)
                                              /* Nur sichtbare Einträge */
                                              AND s.sichtbar = 1
                                              /* Nur Arbeitszeiten */
                                              AND (g.istarbeitszeit = 1 or s.grund = 0 or s.grund IS NULL)
                                              /* Hier die BenutzerID angeben */
                                              AND s.BenutzerID = {0};", Benutzerid), ConfigurationManager.ConnectionStrings("dbconnection").ConnectionString, "MSSQL")

        If query IsNot Nothing AndAlso query.Rows.Count > 0 Then
            ' ISNULL around SUM guarantees one row holding 0 when no stamp qualifies.
            retval = query.Rows(0)(0)
        End If

        Return retval

    End Function

    <WebMethod()> _
    <SoapDocumentMethod(Binding:="TestService")> _
    <SoapHeaderAttribute("consumer")> _
    Public Function GetServerVersion() As String

        ' This reports the version of the assembly that contains the service class, so clients can
        ' check which server build answers them.
        Return GetType(SOAPHeaderService).Assembly.GetName.Version.ToString

    End Function

    ''' <summary>
    ''' A NULL picture column becomes Nothing. Any other value is returned through an implicit
    ''' conversion to Byte().
    ''' </summary>
    Private Shared Function checkbild(bild As Object) As Byte()
        If IsDBNull(bild) Then
            Return Nothing
        Else
            Return bild
        End If

    End Function

    ''' <summary>
    ''' NULL or missing values become Nothing, and every other value is turned into a String.
    ''' Callers then rely on implicit conversion back to the target type. For example, gruppenid 3
    ''' becomes "3" and is then assigned as 3, while Nothing assigned to an Integer gives 0.
    ''' </summary>
    Private Shared Function CheckObject(obj As Object) As String
        If obj Is Nothing Or IsDBNull(obj) Then
            Return Nothing
        Else
            Return obj
        End If
    End Function

    ''' <summary>
    ''' Doubling single quotes keeps a value inside its '...' literal when it is pasted into SQL
    ''' text. For example, a'b becomes a''b. Nothing passes through unchanged and is formatted by
    ''' String.Format as an empty string.
    ''' </summary>
    Private Shared Function SqlText(value As String) As String
        If value Is Nothing Then
            Return Nothing
        End If
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' This template is filled by String.Format, so the only braces it may contain are the {0}
    ''' slot, which takes an "AND ..." condition after m.Aktiv = 1. It yields one row per active
    ''' employee, plus one more row for each additional open stamp. A series is a group of stamps
    ''' sharing Verkettung and counts as current when now lies between its earliest start and its
    ''' latest end.
    ''' </summary>
    Const BasisQuery = "
/* Finale Abfrage mit JOINS auf Grund und Benutzergruppen */
SELECT
  BenutzerId, 
  Vorname, 
  nachname,
  winusername, 
  passwort,
  rechte,
  Datum,
  Datum_End,
  (CASE
     WHEN Datum IS NULL OR Datum_End IS NOT NULL THEN
       1
     ELSE
       0
   END) AS Geschlossen,
  ISNULL(g.ID, 0) AS Grund,
  ISNULL(g.Bezeichnung, 'Eingestempelt') AS Bezeichnung,
  gr.gruppenid, 
  gr.bezeichnung AS Gruppenbezeichnung, 
  gr.farbe AS Farbe  
FROM(
  /* Abfrage mit den reduzierten Spalten, Werte nach Priorität:
     - Eingestempelt
     - Tagestermin
     - Tagesübergreifender Termin */
  SELECT
    BenutzerId, 
    Vorname, 
    nachname,
    winusername,
    passwort,
    rechte,
    gruppe,
    (CASE 
       WHEN datum IS NOT NULL THEN
         datum
       ELSE
         CASE
           WHEN Anfang IS NOT NULL THEN
             Anfang
           ELSE
             SerieStart
         END
     END) AS Datum,
     (CASE
       WHEN datum IS NOT NULL THEN
         NULL
       ELSE
         CASE
           WHEN Ende IS NOT NULL THEN
             Ende
           ELSE
             SerieEnde
         END
      END) AS Datum_End,
     (CASE
       WHEN datum IS NOT NULL THEN
         grund
       ELSE
         CASE
           WHEN Anfang IS NOT NULL THEN
             TerminGrund
           ELSE
             SerieGrund
         END
      END) AS GrundID
  FROM (
    /* Gruppierte Abfrage, Kriterien in eigenen Spalten */
    SELECT
      m.BenutzerId, 
      m.Vorname, 
      m.nachname,
      m.winusername,
      m.passwort,
      m.rechte,
      m.gruppe,
      d1.datum,
      d1.grund,
      d2.SerieStart,
      d2.SerieEnde,
      d2.Grund As SerieGrund,
      d3.Anfang,
      d3.Ende,
      d3.TerminGrund
    FROM
      Mitarbeiter m
      LEFT JOIN(
        SELECT
          BenutzerId,
          datum,
          grund
        FROM
          Stempel
        WHERE
          datum_end IS NULL
      ) d1 ON d1.BenutzerId = m.BenutzerId
      /* Priorisieren der Serien nach
         - kleinstem Endzeitpunkt
         - größtem Startzeitpunkt 
         - Grund */
      OUTER APPLY(
        SELECT TOP 1      
          Grund,      
          (SELECT 
             MIN(Datum) 
           FROM 
             Stempel 
           WHERE 
             Verkettung = s.verkettung
          ) AS SerieStart,
          (SELECT 
             MAX(datum_end) 
           FROM 
             Stempel 
           WHERE 
             Verkettung = s.verkettung
          ) AS SerieEnde    
          FROM
            Stempel s
          WHERE
            verkettung IS NOT NULL
            AND BenutzerID = m.BenutzerID
            AND getdate() BETWEEN(
              SELECT 
                MIN(Datum) 
              FROM 
                Stempel 
              WHERE 
                Verkettung = s.verkettung
            )
            AND(
              SELECT 
                MAX(datum_end) 
              FROM 
                Stempel 
              WHERE 
                Verkettung = s.verkettung
           ) 
         ORDER BY
           SerieEnde, SerieStart DESC, Grund
      ) d2  
      /* Priorisieren der Tagestermine nach
         - kleinstem Endzeitpunkt
         - größtem Startzeitpunkt 
         - Grund */
      OUTER APPLY(
          SELECT TOP 1
            datum AS Anfang,
            datum_end AS Ende,
            Grund AS TerminGrund
          FROM
            Stempel S
          WHERE 
            verkettung IS NULL 
            AND datum_end IS NOT NULL
            AND BenutzerID = m.BenutzerID
            AND getdate() BETWEEN datum AND datum_end
          ORDER BY 
            datum_end, datum DESC, Grund
      ) d3
    WHERE
      m.Aktiv = 1
      /* hier die dynamische Bedingung */
      {0}
    ) X 
  ) S
  LEFT JOIN 
    Grund g ON g.id = S.GrundID
  LEFT JOIN
    Benutzergruppen gr ON gr.gruppenid = S.gruppe"

    ''' <summary>
    ''' Übersetzung der Rechte eines Mitarbeiters
    ''' </summary>
    ''' <param name="id">Rechte-ID des Mitarbeiters</param>
    Private Function getRechteBezeichnung(id As Integer) As String
        ' Rights 0 and 1 have their own labels. Right 2 and every other value map to "Benutzer".
        Select Case id
            Case 0
                Return "Admin"
            Case 1
                Return "Gruppenadmin"
            Case 2
                Return "Benutzer"
            Case Else
                Return "Benutzer"
        End Select
    End Function

#Region "Benutzerdaten verschlüsseln und entschlüsseln"

    ''' <summary>
    ''' The input is Base64 whose first 16 bytes are the IV, followed by the ciphertext. The key is
    ''' the 16-byte MD5 hash of the UTF-8 pass phrase, and the cipher runs with the RijndaelManaged
    ''' defaults. Any failure, such as bad Base64, a wrong key or bad padding, returns vbNullString.
    ''' </summary>
    Public Shared Function Entschlüsseln(ByVal text As String, ByVal Passwort As String) As String
        Try
            Dim RijndaelCipher As New RijndaelManaged()
            Dim MD5Hasher As New MD5CryptoServiceProvider()
            Dim PasswortHash() As Byte = MD5Hasher.ComputeHash(System.Text.Encoding.UTF8.GetBytes(Passwort))
            MD5Hasher.Clear()
            Dim CryptographyText() As Byte = Convert.FromBase64String(text)
            Dim ms As New System.IO.MemoryStream(CryptographyText)
            Dim IV() As Byte = New Byte(15) {}
            ' Reading the IV moves the stream to position 16, so the CryptoStream created below
            ' reads only the ciphertext.
            ms.Read(IV, 0, 16)
            RijndaelCipher.IV = IV
            RijndaelCipher.Key = PasswortHash
            Dim chiperStream As New CryptoStream(ms, RijndaelCipher.CreateDecryptor(), CryptoStreamMode.Read)
            ' A Visual Basic array declared with New Byte(n) has n + 1 elements. This buffer is
            ' therefore one byte longer than the ciphertext, which always covers the shorter
            ' plaintext left after padding is removed.
            Dim arraydecrypted() As Byte = New Byte(CInt(ms.Length - 16)) {}
            ' Only the number of bytes the decryptor actually produced is decoded, so the unused
            ' tail of the buffer never enters the string.
            Dim laengedecrypted As Integer = chiperStream.Read(arraydecrypted, 0, arraydecrypted.Length)
            Dim res As String = System.Text.Encoding.UTF8.GetString(arraydecrypted, 0, laengedecrypted)
            chiperStream.Close()
            RijndaelCipher.Clear()
            Return res
        Catch
            ' vbNullString is Nothing. CheckUser tests for this explicitly, and
            ' GetMitarbeiterByName's Equals call never matches it.
            Return vbNullString
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Most web methods call this first. Besides returning the result, it has a side effect: on
    ''' success it stores the matching employee's id in the per-thread Benutzerid, which the
    ''' stamp-writing methods use for their permission check. The lookup does not filter on the
    ''' aktiv column.
    ''' </summary>
    Public Function CheckUser() As Boolean

        If consumer IsNot Nothing Then

            ' Every mitarbeiter row with the header's user name is loaded, and each stored
            ' password is decrypted before the comparison.
            Dim query = sql.SqlDt(String.Format("SELECT winusername,passwort,benutzerID FROM mitarbeiter WHERE winusername = '{0}';", SqlText(consumer.userName)), ConfigurationManager.ConnectionStrings("dbconnection").ConnectionString, "MSSQL")

            If query.Rows.Count > 0 Then
                Dim userliste As New List(Of String())
                For i = 0 To query.Rows.Count - 1
                    ' Each list entry holds the user name and the decrypted password in the same
                    ' order as the query rows, so index i below still points at the matching row.
                    userliste.Add({CStr(query.Rows(i)("winusername")), Entschlüsseln(CStr(query.Rows(i)("passwort")), "SYRINEX-Zeiterfassung")})
                Next

                For i = 0 To userliste.Count - 1
                    Dim u As String() = userliste(i).ToArray
                    ' The check that u(1) is not Nothing matters. Visual Basic treats Nothing and
                    ' "" as equal in string comparison, so without it a password that failed to
                    ' decrypt would match an empty header password. And evaluates all three parts
                    ' every time.
                    If u(1) IsNot Nothing And u(0) = consumer.userName And u(1) = consumer.password Then
                        ' The first row whose name and password both match wins, and its id
                        ' becomes the thread's Benutzerid.
                        Benutzerid = query.Rows(i)("benutzerID")
                        Return True
                    End If
                Next
                Return False
            Else
                Return False
            End If
        Else
            Return False
        End If

    End Function

End Class
