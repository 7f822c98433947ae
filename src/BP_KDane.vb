''' <summary>
''' Main data form. It reads the tray table BPK.dat and the last data from BPK.cfg, binds its
''' controls to the BP_KMod variables, checks the data, computes the trays and opens ResultsForm.
''' </summary>
Public Class BP_KDane
    ' Tray table columns that BP_KMod has no array for: height H [mm], moment resistance with
    ' pressure and with suction [kNm/m], second moment of area I [cm4/m]; trays are 1 to IleKaset.
    Dim Wysokosc(Ile_blach), Mp(Ile_blach), Ms(Ile_blach), Inercja(Ile_blach) As Single
    Dim IleKaset, IleGrubosci As Integer
    ' The distinct heights of the table; SelectedHeightNumber indexes it.
    Dim Wysokosci As New List(Of Single)
    ' Whether L, b and both values of each load pair were read as numbers.
    Dim OkL, OkB, OkSsanie, OkParcie As Boolean
    Dim Gotowy As Boolean

    Private Sub BP_KDane_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        WczytajTablice()
        WczytajConfig()
        cboLanguage.Items.AddRange(New Object() {"Polski", "English", "Русский", "Magyar"})
        For Each H In Wysokosci
            cboHeight.Items.Add(Format(H, "0"))
        Next
        For k = 0 To IleGrubosci - 1
            cboThickness.Items.Add(BP_KMod.FormatWithPoint(Thicknesses(k), "0.00"))
        Next
        ' Fills MessageTexts and the captions through cboLanguage_SelectedIndexChanged.
        cboLanguage.SelectedIndex = Language
        PokazDane()
        Gotowy = True
    End Sub

    ''' <summary>
    ''' Reads BPK.dat beside the program: a header line, then one tray a line (name, H, t, grade
    ''' 1-4, weight, M_p, M_s, I), at most Ile_blach trays.
    ''' </summary>
    Sub WczytajTablice()
        Dim Pola() As String
        IleKaset = 0
        IleGrubosci = 0
        Wysokosci.Clear()
        FileOpen(1, Application.StartupPath & "\BPK.dat", OpenMode.Input)
        LineInput(1)
        Do While Not EOF(1) And IleKaset < Ile_blach
            Pola = Split(LineInput(1), ",")
            IleKaset = IleKaset + 1
            TrayNames(IleKaset) = Trim(Pola(0))
            Wysokosc(IleKaset) = ParseSingle(Pola(1))
            TrayThicknesses(IleKaset) = ParseSingle(Pola(2))
            StalBla(IleKaset) = ParseSingle(Pola(3))
            TrayWeights(IleKaset) = ParseSingle(Pola(4))
            Mp(IleKaset) = ParseSingle(Pola(5))
            Ms(IleKaset) = ParseSingle(Pola(6))
            Inercja(IleKaset) = ParseSingle(Pola(7))
            If Not Wysokosci.Contains(Wysokosc(IleKaset)) Then Wysokosci.Add(Wysokosc(IleKaset))
            If Array.IndexOf(Thicknesses, TrayThicknesses(IleKaset), 0, IleGrubosci) < 0 Then
                Thicknesses(IleGrubosci) = TrayThicknesses(IleKaset)
                IleGrubosci = IleGrubosci + 1
            End If
        Loop
        FileClose(1)
        Wysokosci.Sort()
        Array.Sort(Thicknesses, 0, IleGrubosci)
    End Sub

    ''' <summary>
    ''' Sets the defaults of a first start, then reads BPK.cfg back in the order SaveConfig writes
    ''' it, when the file is there.
    ''' </summary>
    Sub WczytajConfig()
        Dim Pola() As String
        Language = 0
        KodPrzes = 0
        SpanLength = 6000
        SupportWidth = 100
        Ugie = 0
        Nagl4 = ""
        Nagl6 = ""
        StalW(1) = 0
        StalW(2) = 0
        StalW(3) = 1
        StalW(4) = 0
        Bkas = 600
        SelectedHeightNumber = Wysokosci.Count - 1
        qcharPS = 0.6
        DesignSuction = 0.9
        qcharNP = 0.7
        DesignPressure = 1.05
        ConnectorSpacing = 300
        Reduk0 = 0
        Redukmm = 0
        SearchMode = 1
        SelectedThicknessNumber = 0
        If Not IO.File.Exists(Application.StartupPath & "\BPK.cfg") Then Exit Sub

        FileOpen(1, Application.StartupPath & "\BPK.cfg", OpenMode.Input)
        Language = Liczba(LineInput(1))
        KodPrzes = Liczba(LineInput(1))
        SpanLength = Liczba(LineInput(1))
        SupportWidth = Liczba(LineInput(1))
        Ugie = Liczba(LineInput(1))
        Nagl4 = LineInput(1)
        Nagl6 = LineInput(1)
        For k = 1 To 4
            StalW(k) = Liczba(LineInput(1))
        Next
        Bkas = Liczba(LineInput(1))
        SelectedHeightNumber = Liczba(LineInput(1))
        Pola = Podziel(LineInput(1))
        qcharPS = ParseSingle(Pola(0))
        DesignSuction = ParseSingle(Pola(1))
        Pola = Podziel(LineInput(1))
        qcharNP = ParseSingle(Pola(0))
        DesignPressure = ParseSingle(Pola(1))
        ConnectorSpacing = Liczba(LineInput(1))
        Reduk0 = Liczba(LineInput(1))
        Redukmm = Liczba(LineInput(1))
        FileClose(1)
    End Sub

    ' The first number of a BPK.cfg line; what follows it is the value's name.
    Function Liczba(ByVal Wiersz As String) As Single
        Return ParseSingle(Podziel(Wiersz)(0))
    End Function

    Function Podziel(ByVal Wiersz As String) As String()
        Return Wiersz.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    Function Stale() As CheckBox()
        Return New CheckBox() {Nothing, chkS250, chkS280, chkS320, chkS350}
    End Function

    ' Module variables to controls.
    Sub PokazDane()
        cboScheme.SelectedIndex = KodPrzes
        txtL.Text = CStr(SpanLength)
        txtB.Text = CStr(SupportWidth)
        cboUgie.SelectedIndex = Ugie
        txtBkas.Text = CStr(Bkas)
        cboHeight.SelectedIndex = SelectedHeightNumber
        For k = 1 To 4
            Stale(k).Checked = StalW(k) = 1
        Next
        txtQcharNP.Text = BP_KMod.FormatWithPoint(qcharNP, "##0.00")
        txtQcharPS.Text = BP_KMod.FormatWithPoint(qcharPS, "##0.00")
        txtDesignPressure.Text = BP_KMod.FormatWithPoint(DesignPressure, "##0.00")
        txtDesignSuction.Text = BP_KMod.FormatWithPoint(DesignSuction, "##0.00")
        txtS1.Text = CStr(ConnectorSpacing)
        chkReduk.Checked = Reduk0 = 1
        txtRedukmm.Text = BP_KMod.FormatWithPoint(Redukmm, "##0.0")
        cboMode.SelectedIndex = SearchMode - 1
        cboThickness.SelectedIndex = SelectedThicknessNumber
    End Sub

    ' Controls to module variables.
    Sub PobierzDane()
        KodPrzes = cboScheme.SelectedIndex
        SpanLength = ParseSingle(txtL.Text)
        OkL = ParseSucceeded
        SupportWidth = ParseSingle(txtB.Text)
        OkB = ParseSucceeded
        Ugie = cboUgie.SelectedIndex
        Bkas = ParseSingle(txtBkas.Text)
        SelectedHeightNumber = cboHeight.SelectedIndex
        For k = 1 To 4
            StalW(k) = If(Stale(k).Checked, 1, 0)
        Next
        qcharPS = ParseSingle(txtQcharPS.Text)
        OkSsanie = ParseSucceeded
        DesignSuction = ParseSingle(txtDesignSuction.Text)
        OkSsanie = OkSsanie And ParseSucceeded
        qcharNP = ParseSingle(txtQcharNP.Text)
        OkParcie = ParseSucceeded
        DesignPressure = ParseSingle(txtDesignPressure.Text)
        OkParcie = OkParcie And ParseSucceeded
        ConnectorSpacing = ParseSingle(txtS1.Text)
        Reduk0 = If(chkReduk.Checked, 1, 0)
        Redukmm = ParseSingle(txtRedukmm.Text)
        SearchMode = cboMode.SelectedIndex + 1
        SelectedThicknessNumber = cboThickness.SelectedIndex
    End Sub

    Private Sub cboLanguage_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLanguage.SelectedIndexChanged
        Language = cboLanguage.SelectedIndex
        UstawTeksty()
        If Gotowy Then SaveConfig()
    End Sub

    ' Keeps the chosen entry while the list takes the texts of another language.
    Sub Wypelnij(ByVal Lista As ComboBox, ByVal Pozycje() As String)
        Dim Nr As Integer = Lista.SelectedIndex
        Lista.Items.Clear()
        Lista.Items.AddRange(Pozycje)
        Lista.SelectedIndex = Nr
    End Sub

    ''' <summary>
    ''' Fills MessageTexts(1 to 18) in the language set by Language, then the form's captions.
    ''' </summary>
    Sub UstawTeksty()
        Select Case Language
            Case 0
                MessageTexts(1) = "Szerokość kasety"
                MessageTexts(2) = "Ugięcie dopuszczalne L/"
                MessageTexts(3) = "Obciążenia charakterystyczne"
                MessageTexts(4) = "Obciążenia obliczeniowe"
                MessageTexts(5) = "parcie"
                MessageTexts(6) = "ssanie"
                MessageTexts(7) = "Szerokość podparcia pośredniego"
                MessageTexts(8) = "Wytężenie"
                MessageTexts(9) = "Ciężar"
                MessageTexts(10) = "Obliczenia wg PN-EN 1993-1-3. Dane kaset z tablicy programu."
                MessageTexts(11) = "Rozstaw łączników s1"
                MessageTexts(12) = "Redukcja nośności"
                MessageTexts(13) = "Wyniki"
                MessageTexts(14) = "obliczono dla"
                MessageTexts(15) = "nośność"
                MessageTexts(16) = "ugięcie"
                MessageTexts(17) = "nośność zmniejszona o"
                MessageTexts(18) = "Żadna kaseta z tablicy nie spełnia warunków!"
            Case 1
                MessageTexts(1) = "Tray width"
                MessageTexts(2) = "Deflection limit L/"
                MessageTexts(3) = "Characteristic loads"
                MessageTexts(4) = "Design loads"
                MessageTexts(5) = "pressure"
                MessageTexts(6) = "suction"
                MessageTexts(7) = "Intermediate support width"
                MessageTexts(8) = "Utilisation"
                MessageTexts(9) = "Weight"
                MessageTexts(10) = "Calculated to EN 1993-1-3. Tray figures from the program's table."
                MessageTexts(11) = "Connector spacing s1"
                MessageTexts(12) = "Capacity reduction"
                MessageTexts(13) = "Results"
                MessageTexts(14) = "calculated for"
                MessageTexts(15) = "strength"
                MessageTexts(16) = "deflection"
                MessageTexts(17) = "capacity reduced by"
                MessageTexts(18) = "No tray of the table meets the data!"
            Case 2
                MessageTexts(1) = "Ширина кассеты"
                MessageTexts(2) = "Допустимый прогиб L/"
                MessageTexts(3) = "Нормативные нагрузки"
                MessageTexts(4) = "Расчётные нагрузки"
                MessageTexts(5) = "давление"
                MessageTexts(6) = "отсос"
                MessageTexts(7) = "Ширина промежуточной опоры"
                MessageTexts(8) = "Использование"
                MessageTexts(9) = "Вес"
                MessageTexts(10) = "Расчёт по EN 1993-1-3. Данные кассет из таблицы программы."
                MessageTexts(11) = "Шаг соединителей s1"
                MessageTexts(12) = "Снижение несущей способности"
                MessageTexts(13) = "Результаты"
                MessageTexts(14) = "рассчитано для"
                MessageTexts(15) = "прочность"
                MessageTexts(16) = "прогиб"
                MessageTexts(17) = "несущая способность снижена на"
                MessageTexts(18) = "Ни одна кассета из таблицы не отвечает данным!"
            Case 3
                MessageTexts(1) = "Kazetta szélessége"
                MessageTexts(2) = "Megengedett lehajlás L/"
                MessageTexts(3) = "Jellemző terhek"
                MessageTexts(4) = "Számítási terhek"
                MessageTexts(5) = "nyomás"
                MessageTexts(6) = "szívás"
                MessageTexts(7) = "Közbenső alátámasztás szélessége"
                MessageTexts(8) = "Kihasználtság"
                MessageTexts(9) = "Súly"
                MessageTexts(10) = "Számítás az EN 1993-1-3 szerint. Kazettaadatok a program táblázatából."
                MessageTexts(11) = "Csavartávolság s1"
                MessageTexts(12) = "Teherbírás csökkentése"
                MessageTexts(13) = "Eredmények"
                MessageTexts(14) = "számítva:"
                MessageTexts(15) = "teherbírás"
                MessageTexts(16) = "lehajlás"
                MessageTexts(17) = "teherbírás csökkentve"
                MessageTexts(18) = "A táblázat egyik kazettája sem felel meg az adatoknak!"
        End Select

        ' Arrays follow Language order: Polish, English, Russian, Hungarian.
        Dim tTytuly() As String = {"Kasety - dane", "Wall trays - data", "Кассеты - данные", "Kazetták - adatok"}
        Me.Text = tTytuly(Language)
        Dim tJezyk() As String = {"Język", "Language", "Язык", "Nyelv"}
        lblLanguage.Text = tJezyk(Language)
        Dim tSchemat() As String = {"Schemat statyczny", "Static scheme", "Статическая схема", "Statikai váz"}
        lblScheme.Text = tSchemat(Language)
        Dim tL() As String = {"Rozpiętość przęsła L [mm]", "Span L [mm]", "Пролёт L [mm]", "Fesztáv L [mm]"}
        lblL.Text = tL(Language)
        Dim tH() As String = {"Wysokość kasety H [mm]", "Tray height H [mm]", "Высота кассеты H [mm]", "Kazetta magassága H [mm]"}
        lblHeight.Text = tH(Language)
        Dim tStal() As String = {"Gatunek stali", "Steel grade", "Сорт стали", "Acélminőség"}
        lblSteel.Text = tStal(Language)
        Dim tTryb() As String = {"Tryb", "Mode", "Режим", "Mód"}
        lblMode.Text = tTryb(Language)
        Dim tT() As String = {"Grubość t [mm]", "Thickness t [mm]", "Толщина t [mm]", "Vastagság t [mm]"}
        lblThickness.Text = tT(Language)
        Dim tOblicz() As String = {"Oblicz", "Calculate", "Рассчитать", "Számítás"}
        btnCalculate.Text = tOblicz(Language)
        lblB.Text = MessageTexts(7) & " b [mm]"
        lblBkas.Text = MessageTexts(1) & " [mm]"
        lblPressure.Text = MessageTexts(5)
        lblSuction.Text = MessageTexts(6)
        lblChar.Text = MessageTexts(3) & " [kN/m²]"
        lblDesign.Text = MessageTexts(4) & " [kN/m²]"
        lblS1.Text = MessageTexts(11) & " [mm]"
        chkReduk.Text = MessageTexts(12) & " [mm]"

        Dim tSchematy()() As String = {
            New String() {"jednoprzęsłowy", "dwa równe przęsła", "trzy równe przęsła"},
            New String() {"single span", "two equal spans", "three equal spans"},
            New String() {"однопролётная", "два равных пролёта", "три равных пролёта"},
            New String() {"egy mező", "két egyenlő mező", "három egyenlő mező"}}
        Wypelnij(cboScheme, tSchematy(Language))
        Wypelnij(cboUgie, New String() {MessageTexts(2) & "150", MessageTexts(2) & "200"})
        Dim tTryby()() As String = {
            New String() {"najlżejsza kaseta", "wszystkie spełniające", "sprawdzenie kasety"},
            New String() {"lightest tray", "all trays that fit", "check one tray"},
            New String() {"самая лёгкая кассета", "все подходящие", "проверка кассеты"},
            New String() {"legkönnyebb kazetta", "minden megfelelő", "egy kazetta ellenőrzése"}}
        Wypelnij(cboMode, tTryby(Language))
    End Sub

    ''' <summary>
    ''' The checks in their order. An error shows BPK_DL14 and gives False; a warning shows it and
    ''' gives True only when the user chose Continue.
    ''' </summary>
    Function Sprawdz() As Boolean
        If Not OkL Or SpanLength <= 0 Then Return Komunikat(3)
        If KodPrzes > 0 And (Not OkB Or SupportWidth <= 0) Then Return Komunikat(4)
        If Not OkSsanie Or qcharPS <= 0 Or DesignSuction <= 0 Then Return Komunikat(5)
        If Not OkParcie Or qcharNP <= 0 Or DesignPressure <= 0 Then Return Komunikat(6)
        If DesignPressure < qcharNP Or DesignSuction < qcharPS Then Return Komunikat(7)
        If ConnectorSpacing > 1000 Then Return Komunikat(9)
        If StalW(1) + StalW(2) + StalW(3) + StalW(4) = 0 Then Return Komunikat(10)
        If SpanLength < 3000 AndAlso Not Komunikat(2) Then Return False
        If KodPrzes > 0 AndAlso SupportWidth > 300 AndAlso Not Komunikat(8) Then Return False
        ResultsForm.Sprawdz_dlug()
        If Not Kontynuacja AndAlso Not Komunikat(1) Then Return False
        Return True
    End Function

    Function Komunikat(ByVal Styl As Integer) As Boolean
        DL14Styl = Styl
        Kontynuacja = False
        Using Okno As New BPK_DL14
            Okno.ShowDialog()
        End Using
        Return Kontynuacja
    End Function

    ' Bending moment [kNm/m] of the chosen scheme under q [kN/m2]; Lc and bc in m.
    Function Moment(ByVal q As Single, ByVal Lc As Single, ByVal bc As Single) As Single
        Select Case KodPrzes
            Case 1
                Return q * Lc ^ 2 / 8 - 1.25 * q * Lc * bc / 8
            Case 2
                Return q * Lc ^ 2 / 10 - 1.1 * q * Lc * bc / 8
            Case Else
                Return q * Lc ^ 2 / 8
        End Select
    End Function

    ''' <summary>
    ''' Computes the four utilisations of each tray of the chosen height and a checked grade, then
    ''' the tray of the mode. False when mode 1 or 3 finds no tray.
    ''' </summary>
    Function Oblicz() As Boolean
        Dim Lc, bc, Lim, H, Ugiecie As Single
        Dim k() As Single = {5 / 384, 1 / 185, 1 / 145}
        Dim Nr As Integer
        Lc = Math.Max(SpanLength, 3000)
        bc = Math.Min(SupportWidth, 300)
        Lim = If(Ugie = 0, 150, 200)
        If ConnectorSpacing <= 300 Then Beta_b = 1 Else Beta_b = 1.15 - ConnectorSpacing / 2000
        H = Wysokosci(SelectedHeightNumber)
        If Reduk0 = 1 Then Reduk = (H - Redukmm) / H Else Reduk = 1
        LightestTrayNumber = 0
        For i = 1 To Ile_blach
            ZnalW(i) = 0
            UtilizationW(i) = 0
            UtilizationSW(i) = 0
            UtilizationU(i) = 0
            UtilizationSU(i) = 0
            If i <= IleKaset AndAlso Wysokosc(i) = H AndAlso StalW(StalBla(i)) = 1 Then
                ' Deflection [mm] per kN/m2: E = 210000 N/mm2, I in cm4/m is 10^4 mm4 per mm.
                Ugiecie = k(KodPrzes) * Lc ^ 4 / (210000 * Inercja(i) * 10 ^ 4)
                UtilizationW(i) = Moment(DesignPressure, Lc / 1000, bc / 1000) / (Mp(i) * Reduk)
                UtilizationSW(i) = Moment(DesignSuction, Lc / 1000, bc / 1000) / (Ms(i) * Beta_b * Reduk)
                UtilizationU(i) = qcharNP * Ugiecie / (Lc / Lim)
                UtilizationSU(i) = qcharPS * Ugiecie / (Lc / Lim)
                If UtilizationW(i) <= 1 And UtilizationSW(i) <= 1 And UtilizationU(i) <= 1 And UtilizationSU(i) <= 1 Then
                    ZnalW(i) = 1
                    If LightestTrayNumber = 0 OrElse TrayWeights(i) < TrayWeights(LightestTrayNumber) Then LightestTrayNumber = i
                End If
                If Nr = 0 AndAlso TrayThicknesses(i) = Thicknesses(SelectedThicknessNumber) Then Nr = i
            End If
        Next
        Select Case SearchMode
            Case 1
                If LightestTrayNumber = 0 Then Return False
                Ident = TrayNames(LightestTrayNumber)
                SelectedWeight = TrayWeights(LightestTrayNumber)
            Case 3
                If Nr = 0 Then Return False
                UtilizationWW = UtilizationW(Nr)
                UtilizationUU = UtilizationU(Nr)
                UtilizationWS = UtilizationSW(Nr)
                UtilizationUS = UtilizationSU(Nr)
                Ident = TrayNames(Nr)
                SelectedWeight = TrayWeights(Nr)
        End Select
        Return True
    End Function

    Private Sub btnCalculate_Click(sender As Object, e As EventArgs) Handles btnCalculate.Click
        PobierzDane()
        If Not Sprawdz() Then Exit Sub
        If Not Oblicz() Then
            MsgBox(MessageTexts(18), MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        Me.Hide()
        ' Back sets KoniecG to 1 and shows this form again; Exit, or closing the sheet's window,
        ' leaves 0 and ends the program.
        KoniecG = 0
        Using Wyniki As New ResultsForm
            Wyniki.ShowDialog()
        End Using
        If KoniecG = 0 Then Me.Close()
    End Sub
End Class
