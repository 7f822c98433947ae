''' <summary>
''' Holds the program's shared state as public module fields, and offers number conversion that
''' copes with either decimal separator plus saving of settings. ParseSingle turns text into a
''' Single whichever separator was typed, and reports the outcome through the shared ParseSucceeded
''' flag. FormatWithPoint gives text that always uses a point, and SaveConfig uses it while writing
''' chosen fields to BPK.cfg beside the executable. Array bounds are fixed from the count fields
''' when the module starts, so later changes to those counts do not resize the arrays.
''' </summary>
Module BP_KMod

    Public Bkas, DL14Styl, LightestTrayNumber, Language, KodPrzes, KoniecG, ConnectorSpacing As Integer, SearchMode As Integer, Ugie As Integer
    Public BendIndex, LengthIndex, OkNumber, SelectedThicknessNumber, SelectedHeightNumber As Integer
    Public SupportWidth, SelectedWeight, SpanLength As Single
    Public qcharPS, qcharNP, DesignSuction, DesignPressure As Single
    Public UtilizationUU, UtilizationWW, UtilizationWS, UtilizationUS As Single
    Public Nagl4, Nagl6 As String
    Public Ident As Object
    Public Beta_b, Beta_bp, Beta_bs, Reduk, Redukmm As Single
    Public Reduk0 As Integer
    ''' <summary>
    ''' Arrays declared with (Ile_blach) run from index 0 to 14, which is 15 elements.
    ''' </summary>
    Public Ile_blach As Integer = 14
    Public LengthCount As Integer = 25
    Public ThicknessCount As Integer = 8
    Public Name As String = ""
    Public StalW(4) As Integer
    Public StalBla(Ile_blach) As Integer
    Public BendSlots(3) As Integer
    Public LengthTable(LengthCount) As Integer
    Public ZnalW(Ile_blach) As Integer
    ''' <summary>
    ''' Set by ParseSingle on every call, so callers check it right after parsing because a 0 result
    ''' can be valid or a failure.
    ''' </summary>
    Public ParseSucceeded As Boolean = True
    Public Kontynuacja As Boolean = True
    Public UtilizationW(Ile_blach), UtilizationU(Ile_blach), UtilizationSW(Ile_blach), UtilizationSU(Ile_blach) As Single
    Public TrayThicknesses(Ile_blach) As Single
    Public Thicknesses(ThicknessCount) As Single
    Public TrayNames(Ile_blach) As String
    Public MessageTexts(25) As String
    Public GridValues5(Ile_blach), GridValues6(Ile_blach), TrayWeights(Ile_blach) As Single

    Function ParseSingle(ByVal Txt As String) As Single
        'przekszacenie napisu na liczbe
        On Error GoTo BladL
        Dim i, dl As Integer
        Dim TxN, TxF As String
        TxF = "#.#"
        ' Formatting 1.2 shows the current culture's decimal separator: "1.2" gives OP1 = 0, and
        ' "1,2" gives OP1 = 1.
        TxN = Format(1.2, TxF)
        Dim OP1 As Integer
        If Mid(TxN, 2, 1) = "." Then OP1 = 0 Else OP1 = 1
        If Txt = "" Or TxN = " " Then
            ParseSingle = 0
            ParseSucceeded = False
        Else
            dl = Len(Txt)
            ' Each character is rewritten to the local separator, so on a comma culture "2.5"
            ' becomes "2,5" and CSng returns 2.5.
            For i = 1 To dl
                Select Case OP1
                    Case 0
                        If Mid(Txt, i, 1) = "," Then
                            Mid(Txt, i, 1) = "."
                        End If
                    Case Else
                        If Mid(Txt, i, 1) = "." Then
                            Mid(Txt, i, 1) = ","
                        End If
                End Select
            Next
            ParseSingle = CSng(Txt)
            ParseSucceeded = True
        End If
        Exit Function
' Error 13 (type mismatch, e.g. "abc") quietly yields 0, and other errors show a message box; both
' paths leave ParseSucceeded False.
BladL:
        Select Case Err.Number
            Case 13
                ParseSingle = 0
                ParseSucceeded = False
            Case Else
                MsgBox(CStr(Err.Number) & " " & Err.Description, MsgBoxStyle.Exclamation, "TORTATO")
        End Select
        ParseSucceeded = False
    End Function

    Function FormatWithPoint(ByVal liczba As Single, ByVal a As String) As String
        'Format dziesietny
        Dim napis As String
        napis = Format(liczba, a)
        ' For 3.5 with "##0.00", a comma culture gives "3,50", which becomes "3.50".
        FormatWithPoint = Replace(napis, ",", ".")
    End Function


    Public Sub SaveConfig()
        ' File number 1 is overwritten each time, and each line holds a value followed by a label,
        ' in this fixed order.
        FileOpen(1, Application.StartupPath & "\BPK.cfg", OpenMode.Output)
        Print(1, CStr(Language) & "   Jezyk" & Chr(13) & Chr(10))
        Print(1, CStr(KodPrzes) & "   KodPrzes" & Chr(13) & Chr(10))
        ' CStr follows the current culture, so Single values here may carry a comma, unlike the
        ' FormatWithPoint lines below.
        Print(1, CStr(SpanLength) & "   Rozp_L" & Chr(13) & Chr(10))
        Print(1, CStr(SupportWidth) & "   szer_b" & Chr(13) & Chr(10))
        Print(1, CStr(Ugie) & "   Ugiecie" & Chr(13) & Chr(10))
        Print(1, Nagl4 & Chr(13) & Chr(10))
        Print(1, Nagl6 & Chr(13) & Chr(10))
        ' Only indices 1 to 4 of StalW are written.
        Print(1, CStr(StalW(1)) & "  S250" & Chr(13) & Chr(10))
        Print(1, CStr(StalW(2)) & "  S280" & Chr(13) & Chr(10))
        Print(1, CStr(StalW(3)) & "  S320" & Chr(13) & Chr(10))
        Print(1, CStr(StalW(4)) & "  S350" & Chr(13) & Chr(10))
        Print(1, CStr(Bkas) & "   Bkas" & Chr(13) & Chr(10))
        Print(1, CStr(SelectedHeightNumber) & "  Wybr_Hnr" & Chr(13) & Chr(10))
        'zapisuje wartości współczynników
        Print(1, FormatWithPoint(qcharPS, "##0.00") & "    " & FormatWithPoint(DesignSuction, "##0.00") & "    ssanie" & Chr(13) & Chr(10))
        Print(1, FormatWithPoint(qcharNP, "##0.00") & "    " & FormatWithPoint(DesignPressure, "##0.00") & "    parcie" & Chr(13) & Chr(10))
        Print(1, CStr(ConnectorSpacing) & "   s1" & Chr(13) & Chr(10))
        Print(1, CStr(Reduk0) & "        redukcja" & Chr(13) & Chr(10))
        Print(1, FormatWithPoint(Redukmm, "##0.0") & "        mm" & Chr(13) & Chr(10))
        FileClose(1)
    End Sub
End Module
