' Stand-in for the Windows domain controller's LDAP service. A small LDAP v3 listener on this machine
' (port 389, or the port given as first argument): a simple bind is accepted for the accounts of
' accounts.txt (read through the AccountManagement stand-in, whose build puts the file beside this
' exe), searches are answered with those accounts, unbind ends the connection.
Module Ldap
    Private ReadOnly Domaene As New PrincipalContext(ContextType.Domain)
    Private ReadOnly DomaeneDN As String = "DC=" & Environment.UserDomainName

    ''' <summary>One BER element: tag and content bytes.</summary>
    Private Class Ber
        Public Tag As Integer
        Public Daten As Byte()

        Public Shared Function Lesen(s As Stream) As Ber
            Dim tag = s.ReadByte()
            If tag < 0 Then Return Nothing
            Dim laenge = s.ReadByte()
            If laenge > &H7F Then
                Dim n = laenge And &H7F
                laenge = 0
                For i = 1 To n
                    laenge = (laenge << 8) Or s.ReadByte()
                Next
            End If
            Dim d(laenge - 1) As Byte, gelesen = 0
            While gelesen < laenge
                Dim r = s.Read(d, gelesen, laenge - gelesen)
                If r <= 0 Then Return Nothing
                gelesen += r
            End While
            Return New Ber With {.Tag = tag, .Daten = d}
        End Function

        Public Function Kinder() As List(Of Ber)
            Dim l As New List(Of Ber), ms As New MemoryStream(Daten)
            While ms.Position < ms.Length
                l.Add(Lesen(ms))
            End While
            Return l
        End Function

        Public Function Zahl() As Long
            Dim v As Long = If(Daten.Length > 0 AndAlso Daten(0) >= &H80, -1, 0)
            For Each b In Daten
                v = (v << 8) Or b
            Next
            Return v
        End Function

        Public Function Str() As String
            Return Encoding.UTF8.GetString(Daten)
        End Function
    End Class

    Private Function Tlv(tag As Integer, ParamArray teile As Byte()()) As Byte()
        Dim inhalt = teile.SelectMany(Function(t) t).ToArray()
        Dim laenge As Byte()
        If inhalt.Length < &H80 Then
            laenge = {CByte(inhalt.Length)}
        Else
            Dim b = BitConverter.GetBytes(inhalt.Length).Reverse().SkipWhile(Function(x) x = 0).ToArray()
            laenge = {CByte(&H80 Or b.Length)}.Concat(b).ToArray()
        End If
        Return {CByte(tag)}.Concat(laenge).Concat(inhalt).ToArray()
    End Function

    Private Function Zahl(tag As Integer, wert As Long) As Byte()
        Dim b = BitConverter.GetBytes(wert).Reverse().ToList()
        While b.Count > 1 AndAlso ((b(0) = 0 AndAlso b(1) < &H80) OrElse (b(0) = &HFF AndAlso b(1) >= &H80))
            b.RemoveAt(0)
        End While
        Return Tlv(tag, b.ToArray())
    End Function

    Private Function Str(s As String) As Byte()
        Return Tlv(4, Encoding.UTF8.GetBytes(s))
    End Function

    Private Function Ergebnis(tag As Integer, code As Integer, meldung As String) As Byte()
        Return Tlv(tag, Zahl(10, code), Str(""), Str(meldung))
    End Function

    Sub Main(args As String())
        Dim port = If(args.Length > 0, CInt(args(0)), 389)
        Dim l As New TcpListener(IPAddress.Any, port)
        l.Start()
        Console.WriteLine("LDAP-Stand-in für Domäne {0} hört auf Port {1}", Environment.UserDomainName, port)
        Do
            Dim c = l.AcceptTcpClient()
            Dim t As New Threading.Thread(Sub() Sitzung(c)) With {.IsBackground = True}
            t.Start()
        Loop
    End Sub

    ''' <summary>The account named by a bind name: plain, DOMAIN\name, name@domain or its DN.</summary>
    Private Function Konto(name As String) As Principal
        Dim kurz = name.Split("\"c).Last().Split("@"c).First()
        Return New PrincipalSearcher(New UserPrincipal(Domaene)).FindAll().FirstOrDefault(
            Function(p) String.Equals(p.SamAccountName, kurz, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(DN(p), name, StringComparison.OrdinalIgnoreCase))
    End Function

    Private Function DN(p As Principal) As String
        Return String.Format("CN={0},CN=Users,{1}", p.DisplayName, DomaeneDN)
    End Function

    Private Function Attribute(p As Principal) As Dictionary(Of String, String())
        Return New Dictionary(Of String, String())(StringComparer.OrdinalIgnoreCase) From {
            {"objectClass", {"top", "person", "organizationalPerson", "user"}}, {"cn", {p.DisplayName}},
            {"sAMAccountName", {p.SamAccountName}}, {"displayName", {p.DisplayName}}, {"distinguishedName", {DN(p)}}}
    End Function

    ''' <summary>Evaluates and, or, not, equality and present filters; other kinds match.</summary>
    Private Function Passt(f As Ber, a As Dictionary(Of String, String())) As Boolean
        Select Case f.Tag
            Case &HA0 : Return f.Kinder().All(Function(k) Passt(k, a))
            Case &HA1 : Return f.Kinder().Any(Function(k) Passt(k, a))
            Case &HA2 : Return Not Passt(f.Kinder()(0), a)
            Case &H87 : Return a.ContainsKey(f.Str())
            Case &HA3
                Dim k = f.Kinder()
                Return a.ContainsKey(k(0).Str()) AndAlso a(k(0).Str()).Any(Function(v) String.Equals(v, k(1).Str(), StringComparison.OrdinalIgnoreCase))
            ' Any other filter kind, such as substring, ordering, approximate or extensible,
            ' counts as a match, so a search using one returns every account; a domain controller
            ' evaluates these filters instead.
            Case Else : Return True
        End Select
    End Function

    Private Sub Senden(s As Stream, id As Long, antwort As Byte())
        Dim b = Tlv(&H30, Zahl(2, id), antwort)
        s.Write(b, 0, b.Length)
    End Sub

    Private Sub Sitzung(c As TcpClient)
        Dim angemeldet As Principal = Nothing
        Try
            Using c
                Dim s = c.GetStream()
                Do
                    Dim m = Ber.Lesen(s)
                    If m Is Nothing Then Exit Do
                    Dim k = m.Kinder()
                    Dim id = k(0).Zahl(), op = k(1)
                    Dim antworte = Sub(antwort As Byte()) Senden(s, id, antwort)
                    Select Case op.Tag
                        Case &H60 ' BindRequest: version, name, simple [0] password
                            Dim b = op.Kinder()
                            Dim name = b(1).Str(), pw = b(2).Str()
                            ' Only the simple password choice is accepted; SASL binds, which a
                            ' domain controller supports, fail here with code 49.
                            angemeldet = If(b(2).Tag = &H80 AndAlso name <> "", Konto(name), Nothing)
                            If angemeldet IsNot Nothing AndAlso Not Domaene.ValidateCredentials(angemeldet.SamAccountName, pw) Then angemeldet = Nothing
                            If angemeldet IsNot Nothing OrElse (name = "" AndAlso pw = "") Then
                                antworte(Ergebnis(&H61, 0, ""))
                            Else
                                antworte(Ergebnis(&H61, 49, "Anmeldung fehlgeschlagen: Benutzername oder Kennwort falsch"))
                            End If
                        Case &H42 ' UnbindRequest
                            Exit Do
                        Case &H63 ' SearchRequest: base, scope, deref, size, time, typesOnly, filter, attributes
                            If angemeldet Is Nothing Then
                                antworte(Ergebnis(&H65, 1, "Für diesen Vorgang muss eine Anmeldung erfolgt sein"))
                                Continue Do
                            End If
                            ' Base object, scope, size and time limits and typesOnly are not read:
                            ' every account is tested against the filter, whatever part of the
                            ' directory the request names.
                            Dim r = op.Kinder()
                            Dim gewuenscht = r(7).Kinder().Select(Function(x) x.Str()).ToList()
                            For Each p In New PrincipalSearcher(New UserPrincipal(Domaene)).FindAll()
                                Dim a = Attribute(p)
                                If Not Passt(r(6), a) Then Continue For
                                antworte(Tlv(&H64, Str(DN(p)), Tlv(&H30, a.Where(Function(x) gewuenscht.Count = 0 OrElse gewuenscht.Contains("*") OrElse gewuenscht.Contains(x.Key, StringComparer.OrdinalIgnoreCase)).
                                    Select(Function(x) Tlv(&H30, Str(x.Key), Tlv(&H31, x.Value.Select(Function(v) Str(v)).ToArray()))).ToArray())))
                            Next
                            antworte(Ergebnis(&H65, 0, ""))
                        Case &H50 ' AbandonRequest: no answer
                        Case Else
                            Console.WriteLine("Nicht unterstützte LDAP-Operation {0:X2}", op.Tag)
                            ' Any other operation, such as modify, add or compare, is refused with
                            ' result code 53 instead of being carried out as a domain controller
                            ' would.
                            antworte(Ergebnis(If(op.Tag = &H77, &H78, op.Tag + 1), 53, "Nicht unterstützt"))
                    End Select
                Loop
            End Using
        Catch ex As Exception
            Console.WriteLine("LDAP-Verbindung abgebrochen: " & ex.Message)
        End Try
    End Sub
End Module
