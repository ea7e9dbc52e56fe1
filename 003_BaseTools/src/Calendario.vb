Public Class Calendario

    ''' <summary>
    ''' This is shared state. EffemeridiSole writes AlfaSole and DeltaSole, and Nutazione writes
    ''' Dpsi and Deps; every call overwrites them for all callers.
    ''' </summary>
    Private Shared AlfaSole As Double
    Private Shared DeltaSole As Double
    Private Shared hsorge As Double
    Private Shared htram As Double
    ''' <summary>
    ''' This is degrees per radian. rad is its inverse, so degrees * rad gives radians.
    ''' </summary>
    Private Shared gradi As Double = 57.29577951308232
    Private Shared rad As Double = 1 / gradi
    Private Shared Dpsi As Double ' *Lunghezza in longitudine
    Private Shared Deps As Double 'Variazione in inclinazione
    ''' <summary>
    ''' AltezzaAzimuth reads TA and stores it back normalized, so TA must hold the Greenwich
    ''' sidereal angle in degrees before that call.
    ''' </summary>
    Private Shared TA As Double 'Tempo Apparente di Greenwich


    ''' <summary>
    ''' Values outside 1..12 give "none".
    ''' </summary>
    Shared Function LetterMonth(ByVal m As Integer) As String
        LetterMonth = "none"
        Select Case m
            Case 1
                LetterMonth = "gennaio"
            Case 2
                LetterMonth = "febbraio"
            Case 3
                LetterMonth = "marzo"
            Case 4
                LetterMonth = "aprile"
            Case 5
                LetterMonth = "maggio"
            Case 6
                LetterMonth = "giugno"
            Case 7
                LetterMonth = "luglio"
            Case 8
                LetterMonth = "agosto"
            Case 9
                LetterMonth = "settembre"
            Case 10
                LetterMonth = "ottobre"
            Case 11
                LetterMonth = "novembre"
            Case 12
                LetterMonth = "dicembre"
        End Select

    End Function

    ''' <summary>
    ''' 1 is Sunday, matching the default numbering of Weekday. Values outside 1..7 give "none".
    ''' </summary>
    Shared Function LetterDay(ByVal d As Integer) As String

        LetterDay = "none"
        Select Case d
            Case 1
                LetterDay = "domenica"
            Case 2
                LetterDay = "lunedì"
            Case 3
                LetterDay = "martedì"
            Case 4
                LetterDay = "mercoledì"
            Case 5
                LetterDay = "giovedì"
            Case 6
                LetterDay = "venerdì"
            Case 7
                LetterDay = "sabato"
        End Select

    End Function

    ''' <remarks>From 1 to 53</remarks>
    Shared Function WeekOfYear(ByVal d As Date) As Integer
        Dim intdate As New Integer
        Dim interval As New Integer
        intdate = 5
        Dim datefirst As New Date
        datefirst = New Date(Year(d), 1, 1)
        ' The 5 is DateInterval.WeekOfYear, so DateDiff counts the week boundaries crossed since 1
        ' January with the default Sunday start, and the +1 makes the week holding 1 January week
        ' 1.
        interval = DateDiff(CType(intdate, DateInterval), datefirst, d) + 1
        WeekOfYear = interval
    End Function

    ''' <remarks>From 1 to 5</remarks>
    Shared Function WeekOfMonth(ByVal dte As Date) As Integer
        ' This counts the Monday boundaries crossed since the 1st, plus one. If the 1st is a
        ' Sunday, Monday the 2nd already falls in week 2.
        WeekOfMonth = DateDiff("ww", DateSerial(Year(dte), Month(dte), "01"), dte, Microsoft.VisualBasic.FirstDayOfWeek.Monday, Microsoft.VisualBasic.FirstWeekOfYear.FirstFourDays) + 1
    End Function


    ''' <remarks>Signo Zodiacale</remarks>
    Shared Function SegnoZodiacale(ByVal d As Date) As String
        Dim giorno As Integer = d.Day
        Dim mese As Integer = d.Month

        ' The first true Case wins. The ranges are contiguous, so every valid date matches one of
        ' the twelve signs.
        Select Case True
            Case (giorno >= 22 And mese = 12) Or (giorno <= 20 And mese = 1)
                SegnoZodiacale = "capricorno"
            Case (giorno >= 21 And mese = 1) Or (giorno <= 19 And mese = 2)
                SegnoZodiacale = "acquario"
            Case (giorno >= 20 And mese = 2) Or (giorno <= 20 And mese = 3)
                SegnoZodiacale = "pesci"
            Case (giorno >= 21 And mese = 3) Or (giorno <= 20 And mese = 4)
                SegnoZodiacale = "ariete"
            Case (giorno >= 21 And mese = 4) Or (giorno <= 20 And mese = 5)
                SegnoZodiacale = "toro"
            Case (giorno >= 21 And mese = 5) Or (giorno <= 21 And mese = 6)
                SegnoZodiacale = "gemelli"
            Case (giorno >= 22 And mese = 6) Or (giorno <= 22 And mese = 7)
                SegnoZodiacale = "cancro"
            Case (giorno >= 23 And mese = 7) Or (giorno <= 22 And mese = 8)
                SegnoZodiacale = "leone"
            Case (giorno >= 23 And mese = 8) Or (giorno <= 22 And mese = 9)
                SegnoZodiacale = "vergine"
            Case (giorno >= 23 And mese = 9) Or (giorno <= 23 And mese = 10)
                SegnoZodiacale = "bilancia"
            Case (giorno >= 24 And mese = 10) Or (giorno <= 22 And mese = 11)
                SegnoZodiacale = "scorpione"
            Case (giorno >= 23 And mese = 11) Or (giorno <= 21 And mese = 12)
                SegnoZodiacale = "sagittario"
            Case Else
                SegnoZodiacale = "none"
        End Select
    End Function

    Shared Function PasquaGregoriana(ByVal anno As Integer) As Date
        Dim a As Integer, b As Integer, c As Integer, d As Integer, e As Integer, m As Integer
        Dim giorno As Integer, mese As Integer

        a = anno Mod 19
        b = anno \ 100
        c = anno Mod 100
        d = (19 * a + b - b \ 4 - ((b - (b + 8) \ 25 + 1) \ 3) + 15) Mod 30
        e = (32 + 2 * (b Mod 4 + c \ 4) - d - (c Mod 4)) Mod 7
        ' m packs month and day together: m \ 31 is the month and m Mod 31 + 1 the day. For 2024,
        ' a = 10, b = 20, c = 24, d = 4, e = 5 and m = 123, which gives 31 March.
        m = d + e - 7 * ((a + 11 * d + 22 * e) \ 451) + 114
        mese = m \ 31
        giorno = m Mod 31 + 1
        PasquaGregoriana = DateSerial(anno, mese, giorno)
    End Function

    Shared Function FaseLunare(ByVal DG As Date)
        Dim D As Integer
        Dim F As Integer
        Dim I As Integer
        Dim B As Integer
        Dim C As Integer
        Dim J As Double
        D = DG.Day
        F = DG.Month
        I = DG.Year
        ' January and February count as months 13 and 14 of the previous year, so the leap day
        ' falls at the end of the counted year.
        If F < 3 Then
            I -= 1
            F += 12
        End If
        F += 1
        ' Whole days only: the fractions are dropped, not rounded.
        B = Int(365.25 * I)
        C = Int(30.6 * F)
        J = B + C + D - 694039.09   'J = Giorno giuliano dall'inizio dell'era Babilonese.
        J /= 29.53                  'I moti possono essere divisi in cicli di 29.53 giorni.
        D = Math.Floor(J)
        J -= D
        ' The fraction of the cycle is scaled to eighths and rounded. And 7 folds the value 8,
        ' reached at the end of a cycle, back to 0.
        D = Int(J * 8 + 0.5)
        D = D And 7                 'Scala 0..7 per le fasi della luna.
        FaseLunare = D
    End Function

    ''' <summary>
    ''' Tiene conto dei valori negativi.
    ''' </summary>
    Shared Function AngoloGiro(ByVal a)
        Dim segno As Double, appoggio As Double, gradi As Double, g2 As Double, rimanenza As Double
        If a < 0 Then
            segno = -1
        Else
            segno = 1
        End If
        ' Inside this function the local gradi shadows the shared conversion factor and holds the
        ' whole degrees of |a|.
        gradi = Math.Floor(Math.Abs(a))
        rimanenza = Math.Abs(a) - gradi
        g2 = gradi Mod 360
        If segno > 0 Then
            appoggio = g2 + rimanenza
        Else
            ' Negative angles count back from 360: -30 gives 330, and so does -390.
            appoggio = 360 - (g2 + rimanenza)
        End If
        'regolo l'angolo per riportarlo in (0..360)
        Return appoggio

    End Function

    Shared Function FormatGPS(ByVal grd)
        Dim segno As String, valore As Double, ggr As Double, mn As Double, ss As Double

        If grd < 0 Then segno = "-" Else segno = "+"

        valore = Math.Abs(grd)
        ggr = Math.Floor(valore)
        mn = Math.Floor((valore - ggr) * 60.0)
        ss = Math.Floor((valore * 3600 - ggr * 3600 - mn * 60.0))

        ' Example: -12.5 gives -12°30'0". Seconds are truncated, not rounded.
        Return segno & ggr & "°" & mn & "'" & ss & ControlChars.Quote

    End Function

    ''' <remarks>Da ore a (h,m,s) per il tempo sidereo</remarks>
    Shared Function FormatHMS(ByVal grd)
        Dim segno As String, valore As Double, ggr As Double, mn As Double, ss As Double

        If grd < 0 Then segno = "-" Else segno = "+"

        valore = Math.Abs(grd)
        ggr = Math.Floor(valore)
        mn = Math.Floor((valore - ggr) * 60.0)
        ss = Math.Floor((valore * 3600 - ggr * 3600 - mn * 60.0))

        'serve per i tempi orari
        Return segno & ggr & "h" & mn & "m" & ss & "s"
    End Function

    Shared Function FormatHM(ByVal grd)
        Dim valore As Double, ggr As Double, mn As Double

        valore = Math.Abs(grd)
        ggr = Math.Floor(valore)
        ' Minutes are rounded, the sign is dropped and minutes are not padded, so 7.05 gives
        ' "7:3".
        mn = Math.Floor((valore - ggr) * 60.0 + 0.5)

        Return ggr & ":" & mn
    End Function

    Shared Function GiornoGiuliano(ByVal DD, ByVal MM, ByVal YY, ByVal h, ByVal mn, ByVal ss) As Double
        Dim GG, TMP1, TMP2, TMP3, SGG As Double
        GG = 1 'Assume gregorian calendar
        ' For years up to 1585, GG = 0 switches off the Gregorian century correction in TMP3.
        If YY <= 1585 Then GG = 0 'Not gregorian calendar
        ' Int floors toward minus infinity, and with these untyped parameters / is floating
        ' division, so each Int drops a fractional quotient.
        TMP1 = -1 * Int(7 * (Int((MM + 9) / 12) + YY) / 4)
        SGG = 1
        If MM - 9 < 0 Then SGG = -1 'Prepara il signo pe il termine Mese
        TMP2 = Math.Abs(MM - 9)
        TMP3 = Int(YY + SGG * Int(TMP2 / 7))
        ' Corregge il caso Y<0
        TMP3 = -1 * Int((Int(TMP3 / 100) + 1) * 3 / 4)
        TMP1 = TMP1 + Int(275 * MM / 9) + DD + GG * TMP3
        ' Worked example: 1 January 2000 gives TMP1 = -3500 + 30 + 1 - 15 = -3484, then adding
        ' 1721029 and 734000 gives 2451545, the Julian Day at noon of that date. The time of day
        ' counts from 0h, half a day earlier, so 1 January 2000 at 0h gives 2451544.5.
        TMP1 = TMP1 + 1721027 + 2 * GG + 367 * YY
        GiornoGiuliano = TMP1 + (h + mn / 60 + ss / 3600) / 24 - 0.5

        Return GiornoGiuliano

    End Function

    ''' <remarks>Il secolo giuliano</remarks>
    Shared Function SecoloGiuliano(ByVal JD)
        ' This counts centuries of 36525 days from JD 2415020; JD 2451545 gives exactly 1.0.
        SecoloGiuliano = (JD - 2415020) / 36525
    End Function

    ' Rینsolve l'equazione di Keplero [M = E - ec * Sin(E)] per E,  
    ' Longitudine eccentrica del pianeta. L'argomento M 
    ' deve essere espresso in radianti. E' Ritornato in radianti,
    ' reso nell'intervallo 0..2Pi.
    ' Determina la precisione della soluzione basandosi
    ' sulla limitazione della macchina floating-point.
    Shared Function Keplero(ByVal ec, ByVal M)
        ' PI*2 = 6.28318530717959
        Dim E, Ec0, E0 As Double
        Dim i As Integer
        ' This works in degrees. M and the returned E are degrees, so the eccentricity is scaled
        ' by gradi to fit M = E - ec·sin E.
        Ec0 = ec * gradi
        E = M
        For i = 1 To 20
            E0 = E
            ' This is a Newton step on E - Ec0·sin E - M. It runs at most 20 passes and stops once
            ' a step changes E by less than 0.000001 degrees. The result is not normalized to
            ' 0..360.
            E = E + (M + Ec0 * Math.Sin(E * rad) - E) / (1 - ec * Math.Cos(E * rad))
            If Math.Abs(E0 - E) < 0.000001 Then Exit For
        Next
        Keplero = E
    End Function

    ''' <param name="Anecc">Anomalia eccentrica</param>
    Shared Function AnomVera(ByVal ecc, ByVal Anecc)
        Dim Srl, tv As Double
        Srl = Math.Sqrt((1 + ecc) / (1 - ecc))


        ' Atan returns -90..90, so tv lies in -180..180 and needs AngoloGiro. ecc must stay below
        ' 1 for the square root.
        tv = 2 * Math.Atan(Srl * Math.Tan(Anecc / 2 * rad)) * gradi

        ' Normalizza l'angolo fra 0 e 360
        AnomVera = AngoloGiro(tv)

    End Function

    ''' <remarks>Lunghezza allo J2000, in secondi d'arco Dpsi, in gradi Deps</remarks>
    Shared Sub Nutazione(ByVal T)
        Dim L, m, ma, f, d, om, g, h, i, j As Double 'Variables containing the periodic terms
        Dim T2 As Double
        T2 = T * T
        ' Longitudine media del Sole in radianti
        L = rad * AngoloGiro(279.6967 + 36000.7689 * T + 0.000303 * T2)
        ' Longitudine media della luna in radianti
        m = rad * AngoloGiro(270.4342 + 481267.8831 * T - 0.001133 * T2)
        ' Anomalia media lunare. rite in radianti
        ma = rad * AngoloGiro(358.4758 + 359999.0498 * T - 0.00015 * T2)
        ' Longitudine media della luna ascendente 
        d = rad * AngoloGiro(296.1046 + 477198.8491 * T + 0.009192 * T2)
        ' Longitudine media del nodo ascendente
        om = rad * AngoloGiro(259.1833 - 1934.142 * T + 0.002078 * T2)
        ' Effetto lunare nella longitudine.
        f = -(17.2327 + 0.01737 * T) * Math.Sin(om) - (1.2729 + 0.00013 * T) * Math.Sin(2 * L)
        ' Effetto aggiuntivo del Sole sulla longitudine.
        g = 0.2088 * Math.Sin(2 * om) - 0.2037 * Math.Sin(2 * m) + (0.1261 - 0.00031 * T) * Math.Sin(ma)
        ' Effetto Solare e Lunare sulla longitudine media della luna.
        h = 0.0675 * Math.Sin(d) - (0.0497 - 0.00012 * T) * Math.Sin(2 * L + ma) - 0.0342 * Math.Sin(2 * m - om)
        i = -0.0261 * Math.Sin(2 * m + d) + 0.0214 * Math.Sin(2 * L - ma) - 0.0149 * Math.Sin(2 * L - 2 * m + ma)
        j = 0.0124 * Math.Sin(2 * L - om) + 0.0114 * Math.Sin(2 * m - d)
        ' Variazione in longitudine celeste della Lunghezza del lune ascendente.
        Dpsi = (f + g + h + i + j) / 3600
        f = (9.21 + 0.00091 * T) * Math.Cos(om) + (0.5522 - 0.00029 * T) * Math.Cos(2 * L)
        g = -0.0904 * Math.Cos(2 * om) + 0.0884 * Math.Cos(2 * m) + 0.0216 * Math.Cos(2 * L + ma)
        h = 0.0183 * Math.Cos(2 * m - om) + 0.0113 * Math.Cos(2 * m + d) - 0.0093 * Math.Cos(2 * L - ma) - 0.0066 * Math.Cos(2 * L - om)
        ' Variazione in longitudine celeste della Inclinazione dell'equatore 
        Deps = (f + g + h) / 3600

    End Sub

    ''' <param name="g">giorno</param>
    ''' <param name="ms">mese</param>
    ''' <param name="a">anno</param>
    ''' <param name="h">ore</param>
    ''' <param name="mn">minuti</param>
    ''' <param name="s">secondi</param>
    ''' <remarks>Tempo sidereo alla data indicata in gradi</remarks>
    Shared Function TempoSidereo1(ByVal g, ByVal ms, ByVal a, ByVal h, ByVal mn, ByVal s)
        Dim eps As Double 'Obliquità ecliittica.
        Dim d As Double = GiornoGiuliano(g, ms, a, 0, 0, 0)
        Dim T As Double = SecoloGiuliano(d)
        Dim T2 As Double = T * T ' T squared
        Dim T3 As Double = T2 * T
        Dim pt As Double
        Dim t1 As Double
        ' The fraction of a turn gives the sidereal time at 0h in hours.
        Dim t0 As Double = ((0.276919398 + 100.0021359 * T + 0.000001075 * T2) Mod 1) * 24
        Dpsi = 0 'Utile solo nel calcolo del sole vero
        Deps = 0 'Serve per nutazione
        Nutazione(T) 'Calcola una più correcte epsilon in Deps, and solar lon in Dpsi.
        eps = 23.452294 - 0.0130125 * T - 0.00000164 * T2 + 0.000000503 * T3
        pt = (eps + Deps) * rad
        '*Calcola il Tempo Siderale a Greenwich all'ora
        t1 = h + mn / 60 + s / 3600 '# Current time in hours, in the day.
        'Aggiunge il Tempo Siderale Apparente all'ora
        t0 = (t0 + (t1) * 1.002737908) * 15 + (Dpsi * Math.Cos(pt) / 15)
        TempoSidereo1 = AngoloGiro(t0)

    End Function

    'Come sopra
    Shared Function TempoSidereo(ByVal g, ByVal ms, ByVal a, ByVal h, ByVal mn, ByVal s)
        Dim pt As Double
        Dim d As Double = GiornoGiuliano(g, ms, a, h, mn, s)
        Dim T As Double = (d - 2451545) / 36525.0
        Dim T2 As Double = T * T
        Dim T3 As Double = T2 * T

        ' This is mean sidereal time in degrees counted from JD 2451545 (noon of 1 January 2000).
        TempoSidereo = 280.46061837 + 360.98564736629 * (d - 2451545) + 0.000387933 * T2 - T3 / 38710000
        Dpsi = 0 '// Used only in computing stellar ephemeris below! 
        Deps = 0
        Nutazione(T)

        Dim eps As Double = 23.43929111 - 0.0130042 * T - 0.00000164 * T2 + 0.000000503 * T3
        pt = (eps + Deps) * rad
        TempoSidereo = AngoloGiro(TempoSidereo + Dpsi * Math.Cos(pt) / 15)
        ' Adding 360 and normalizing again turns an exact 360 into 0 and leaves every other value
        ' unchanged.
        TempoSidereo += 360
        TempoSidereo = AngoloGiro(TempoSidereo)
    End Function

    'T equation: -50 to 30 sec.
    ' Vedere appendice del libro di Meuus, Astr.Formulae
    Shared Function EquazTM(ByVal T)
        Dim l, em, ea As Double
        Dim eps, y, et
        Dim t2, t3 As Double
        t2 = T * T
        t3 = t2 * T
        l = rad * AngoloGiro(279.69668 + 36000.76892 * T + 0.0003025 * t2)
        em = rad * AngoloGiro(358.47583 + 35999.04975 * T - 0.00015 * t2 - 0.0000033 * t3)
        ea = 0.01675104 - 0.0000418 * T - 0.000000126 * t2
        eps = rad * (23.452294 - 0.0130125 * T - 0.00000164 * t2 + 0.000000503 * t3)

        '*Compute Equation of time
        y = Math.Tan(eps / 2) * Math.Tan(eps / 2)
        ' et is in radians. The final line turns it into degrees and then into minutes of time, at
        ' 4 minutes per degree; callers divide by 60 to get hours.
        et = y * Math.Sin(2 * l) - 2 * ea * Math.Sin(em) + 4 * ea * Math.Sin(em) * Math.Cos(2 * l) * y
        et = et - 0.5 * (y * y) * Math.Sin(4 * l) - 1.25 * (ea * ea) * Math.Sin(2 * em)
        ' Espressa in minuti di tempo
        EquazTM = et * 4 * gradi

    End Function

    'collegamento con altezza astronomica -> osservazione
    Shared Function AltezzaAzimuth(ByVal Lat, ByVal Decl)
        Dim s, a, cosh, c, h As Double

        TA += 360 '# Local Apparent Sidereal Time of Greenwich, in hours.
        TA = AngoloGiro(TA) '# normalize to 0..360
        ' c is the hour angle folded into 0..180; the east or west side is restored from TA at the
        ' end.
        If TA < 180 Then '# Call angle c in terms that the Meeus formulae expects
            c = TA
        Else
            c = 360 - TA
        End If
        '#*Compute local horizon coordinates
        s = Math.Sin(rad * Lat) * Math.Sin(rad * Decl) + Math.Cos(rad * Lat) * Math.Cos(rad * Decl) * Math.Cos(rad * c)
        a = gradi * Math.Asin(s)
        cosh = (Math.Sin(rad * Decl) - Math.Sin(rad * Lat) * Math.Sin(rad * a)) / (Math.Cos(rad * Lat) * Math.Cos(rad * a))
        h = gradi * Math.Acos(cosh)

        If TA < 180 Then h = 360 - Math.Abs(h) ' # Return azimuth in the north only

        Return h

    End Function


    ''' <remarks>Su base solare gira il resto. </remarks>
    Shared Sub EffemeridiSole(ByVal T)

        Dim [to], o, l, k, s, ea, eps, w, x, y As Double
        Dim m1, m2, m3, m4, m5, m6, m7, m8 As Double
        Dim t2, t3 As Double
        t2 = T * T
        t3 = t2 * T
        o = AngoloGiro(279.69668 + 36000.76892 * T + 0.0003025 * t2)
        k = AngoloGiro(358.47583 + 35999.04975 * T - 0.00015 * t2 - 0.0000033 * t3)
        l = 0.01675104 - 0.0000418 * T - 0.000000126 * t2
        ' s is the eccentric anomaly and ea the true anomaly, both in degrees.
        s = Keplero(l, k) ' cosi Eccentric anomaly [E]  

        ea = AnomVera(l, s)
        ' True Anomaly
        m1 = rad * (153.23 + 22518.7541 * T)
        m2 = rad * (216.57 + 45037.5082 * T)
        m3 = rad * (312.69 + 32964.3577 * T)
        m4 = rad * (350.74 + 445267.1142 * T - 0.00144 * t2)
        m5 = rad * (231.19 + 20.2 * T)
        m6 = rad * (353.4 + 65928.7155 * T)
        m7 = 0.00134 * Math.Cos(m1) + 0.00154 * Math.Cos(m2) + 0.002 * Math.Cos(m3) + 0.00179 * Math.Sin(m4) + 0.00178 * Math.Sin(m5)
        m8 = 0.00000543 * Math.Sin(m1) + 0.00001575 * Math.Sin(m2) + 0.00001627 * Math.Sin(m3) + 0.00003076 * Math.Cos(m4) + 0.00000927 * Math.Sin(m6)
        ' True longitude is the mean longitude plus the equation of centre (true minus mean
        ' anomaly), plus the periodic terms in m7.
        w = o + ea - k + m7
        ' Distance from Sun to Earth and Reverse Distance
        y = 1.0000002 * (1 - l * Math.Cos(rad * s)) + m8
        ' Convert longitude [Ecliptic] to right ascension (alpha) and declination (delta)
        Deps = 0
        Dpsi = 0
        ' Nutazione writes the shared Dpsi and Deps, so they are zeroed first and read only after
        ' it returns.
        Nutazione(T) '# Calculate stanard fluctuations in ecliptic coordinates
        x = w - 0.00569 + Dpsi ' Sun's longitude due to aberration
        ' Obliquity of Ecliptic
        [to] = 23.452294 - 0.0130125 * T - 0.00000164 * t2 + 0.000000503 * t3
        eps = [to] + Deps
        ' The results go to the shared DeltaSole and AlfaSole in degrees. SorgeSole and TramSole
        ' read them right after the call, so EffemeridiSole must run first in each pass.
        DeltaSole = gradi * Math.Asin(Math.Sin(rad * [to]) * Math.Sin(rad * x))
        w = Math.Cos(rad * [to]) * Math.Sin(rad * x)
        y = Math.Cos(rad * x)
        ' Atan2 returns -180..180, which is why negative values are shifted below.
        AlfaSole = gradi * Math.Atan2(w, y)
        ' normalizza l'angolo fra 0..360
        If AlfaSole < 0 Then AlfaSole += 360

    End Sub

    Shared Function TransitoSole(ByVal g, ByVal ms, ByVal a, ByVal Lat, ByVal Longi)
        Dim i As Integer, eqTempo, h, m, s As Double
        Dim t0 As Double
        Dim T As Double = SecoloGiuliano(GiornoGiuliano(g, ms, a, 0, 0, 0))
        eqTempo = 0
        For i = 1 To 4
            eqTempo = EquazTM(T) / 60
            Dim angoloOrario As Double = 0
            ' With a zero hour angle this is 12 h minus the equation of time in hours.
            t0 = AngoloGiro(angoloOrario + 180) / 15 - eqTempo
            ' ora is the transit in UT, for an east-positive longitude in degrees. It only feeds
            ' the next T, while t0 is what gets returned. m holds the hours, h the minutes and s
            ' the seconds.
            Dim ora As Double = t0 - Longi / 15
            m = Math.Floor(ora)
            h = Math.Floor((ora - m) * 60)
            s = Math.Floor(((ora - m) * 60 - h) * 60)
            T = SecoloGiuliano(GiornoGiuliano(g, ms, a, m, h, s))
        Next
        TransitoSole = t0
    End Function
    'Come sopra
    Shared Function SorgeSole(ByVal g, ByVal ms, ByVal a, ByVal Lat, ByVal Longi)

        Dim i As Integer, eqTempo As Double, h As Double, m As Double, s As Double, t0 As Double, c As Double, T As Double
        Dim angoloOrario As Double, ora As Double
        T = SecoloGiuliano(GiornoGiuliano(g, ms, a, 0, 0, 0))
        ' -0.8333 degrees is the standard altitude of the sun's centre at rise and set, allowing
        ' for refraction and the solar radius.
        c = -0.8333
        eqTempo = 0
        ' Attenti all'ora legale
        For i = 1 To 4
            EffemeridiSole(T)
            eqTempo = EquazTM(T) / 60
            ' 4.184 - Calculating a simple sunrise and sunset table
            Dim t2 As Double = ((Math.Sin(c * rad) - Math.Sin(Lat * rad) * Math.Sin(DeltaSole * rad)) / (Math.Cos(Lat * rad) * Math.Cos(DeltaSole * rad)))
            ' |t2| > 1 means the sun does not cross that altitude on this day at this latitude.
            If (Math.Abs(t2) > 1) Then
                angoloOrario = 9999
            Else
                angoloOrario = Math.Acos(t2) * gradi
            End If
            ' AngoloGiro(540 - H) / 15 equals 12 - H/15 hours. For example, H = 90 gives 6 h
            ' before the equation of time is subtracted.
            t0 = AngoloGiro((360 - angoloOrario) + 180) / 15 - eqTempo
            ora = t0 - Longi / 15
            m = Math.Floor(ora)
            h = Math.Floor((ora - m) * 60)
            s = Math.Floor(((ora - m) * 60 - h) * 60)
            T = SecoloGiuliano(GiornoGiuliano(g, ms, a, m, h, s))
        Next
        SorgeSole = t0

    End Function

    Shared Function TramSole(ByVal g, ByVal ms, ByVal a, ByVal Lat, ByVal Longi)

        Dim i As Integer, eqTempo As Double, h As Double, m As Double, s As Double, t0 As Double, c As Double, T As Double 'T = Secolo giuliano
        Dim angoloOrario As Double, ora As Double

        T = SecoloGiuliano(GiornoGiuliano(g, ms, a, 0, 0, 0))
        c = -0.8333
        eqTempo = 0
        ' Attenti all'ora legale
        For i = 0 To 4
            EffemeridiSole(T)
            eqTempo = EquazTM(T) / 60
            ' 4.184 - Calculating a simple sunrise and sunset table
            Dim t2 As Double = ((Math.Sin(c * rad) - Math.Sin(Lat * rad) * Math.Sin(DeltaSole * rad)) / (Math.Cos(Lat * rad) * Math.Cos(DeltaSole * rad)))
            If (Math.Abs(t2) > 1) Then
                angoloOrario = 9999
            Else
                angoloOrario = Math.Acos(t2) * gradi
            End If
            ' AngoloGiro(H + 180) / 15 equals 12 + H/15 hours. For example, H = 90 gives 18 h
            ' before the equation of time is subtracted.
            t0 = AngoloGiro(angoloOrario + 180) / 15 - eqTempo
            ora = t0 - Longi / 15
            m = Math.Floor(ora)
            h = Math.Floor((ora - m) * 60)
            s = Math.Floor(((ora - m) * 60 - h) * 60)
            T = SecoloGiuliano(GiornoGiuliano(g, ms, a, m, h, s))
        Next
        TramSole = t0

    End Function

    Shared Function Alba(ByVal today As Date, ByVal latitude As Double, ByVal longitude As Double, ByVal fuse As Integer) As Object
        Dim g, ms, a As Integer
        Dim longi, time As Double
        Dim oraLegale As Boolean
        g = today.Day
        ms = today.Month
        a = today.Year
        ' This is the minutes between the zone meridian and the place, at 4 per degree. Fuse 1 at
        ' longitude 12.5 gives (15 - 12.5) * 4 = 10.
        longi = (fuse * 15 - longitude) * 4 'Permette di Configurare longitudine e fuso all'interno della tabelle
        'Gestisce Solo l'ora legale europea non quella in Portogallo e Irlanda
        If ms > 3 And ms < 11 Then oraLegale = True Else oraLegale = False
        'permette una più facile costruzione della tabella e nonrelativizza l'ora all'interno
        time = SorgeSole(g, ms, a, latitude, longitude)
        Return FormatHMS(time + longi / 60 + IIf(oraLegale, 1, 0))
    End Function

    Shared Function Tramonto(ByVal today As Date, ByVal latitude As Double, ByVal longitude As Double, ByVal fuse As Integer) As Object
        Dim g, ms, a As Integer
        Dim longi, time As Double
        Dim oraLegale As Boolean
        g = today.Day
        ms = today.Month
        a = today.Year
        longi = (fuse * 15 - longitude) * 4 'Permette di Configurare longitudine e fuso all'interno della tabelle
        'Gestisce Solo l'ora legale europea non quella in Portogallo e Irlanda
        If ms > 3 And ms < 11 Then oraLegale = True Else oraLegale = False
        'permette una più facile costruzione della tabella e nonrelativizza l'ora all'interno
        time = TramSole(g, ms, a, latitude, longitude)
        Return FormatHMS(time + longi / 60 + IIf(oraLegale, 1, 0))
    End Function

End Class
