' Builds a two-part report of drawing records from module-level calculation results, passes it to
' the external W98_prt.exe through the control file W_KK.txt, and shows the returned metafile in a
' scrollable PictureBox1. Zapis_dla_98BBX drives the report. Glowka writes one header to both
' Pla1.wyd and Pla.wyd and leaves ReportWriter open on Pla.wyd; the body, the helper label
' routines and WriteFooterLines then append to it, and the writer is closed before any external
' program runs. The field Akty carries the running vertical value through every step, and the Load
' handler sizes the preview from its final value. Each toolbar handler follows one order: write
' W_KK.txt with a leading mode number and the two report paths, rebuild the report, run
' W98_prt.exe and wait, then load a .emf into PictureBox1.
Option Strict Off

Imports System.IO
Imports System.Text
Imports System.Drawing.Printing
Public Class ResultsForm
    ''' <summary>
    ''' Reused by every handler that loads a .emf preview; it is opened read-only and closed right
    ''' after the image is created.
    ''' </summary>
    Dim fs As FileStream
    ''' <summary>
    ''' Shared writer for all report routines. It is open only between Glowka and the Close at the
    ''' end of Zapis_dla_98BBX, so WriteFooterLines, WriteExponentLabel and IndexL may be called
    ''' only inside that span.
    ''' </summary>
    Public ReportWriter As StreamWriter
    Public Const UnitMm = " mm"
    Public Const UnitKnm = " kNm"
    ''' <summary>
    ''' Running vertical value: Zapis_dla_98BBX sets it, then adds to it for each printed row, and
    ''' the Load handler turns its final value into the preview height.
    ''' </summary>
    Public Akty As Single
    ''' <summary>
    ''' Printed as the last text of the header in both report files.
    ''' </summary>
    Public Wersja As String = "ver. 1.1.2"
    ''' <summary>
    ''' Read by tbrStyki_Click, which needs it to hold at least five characters.
    ''' </summary>
    Public Nazwa_profilu As String

    ''' <summary>
    ''' Writes the same header to two files. Its final state is ReportWriter left open on Pla.wyd,
    ''' so a caller can append the body right after it.
    ''' </summary>
    Sub Glowka()
        Dim MojW As String

        ' Pass 1 creates Pla1.wyd and pass 2 creates Pla.wyd. Each StreamWriter is opened with
        ' append False, so it overwrites the previous run in UTF-16.
        For w = 1 To 2
            If w = 1 Then
                ReportWriter = New StreamWriter(Application.StartupPath + "\Pla1.wyd", False, System.Text.Encoding.Unicode)
            Else
                ReportWriter = New StreamWriter(Application.StartupPath + "\Pla.wyd", False, System.Text.Encoding.Unicode)
            End If

            ReportWriter.WriteLine("14,178.,0.,0,1")    '   ozdoba
            ReportWriter.WriteLine("14,178.,0.,1,1")
            ReportWriter.WriteLine("14,178.,$0.,0,1")
            ReportWriter.WriteLine("14,178.,$-0.1,0")
            ReportWriter.WriteLine("14, 0.,0.,0")
            ReportWriter.WriteLine("14,177.,0.,1") '----
            ReportWriter.WriteLine("14,177.,17.,1")
            ReportWriter.WriteLine("14,0.,17.,1") '  < - zamkniecie ramki
            ReportWriter.WriteLine("14,0.,0.,1")
            ReportWriter.WriteLine("14,143.,17.,0")
            ReportWriter.WriteLine("14,143.,0.,1")

            ReportWriter.WriteLine("5,1.0,4.0,57.6,12.0")
            ReportWriter.WriteLine(Application.StartupPath + "\BPlogon.bmp")
            If Language = 2 Then ReportWriter.WriteLine("8,1")
            ReportWriter.WriteLine("3,60.,6.0,1,2.5,4.5,1.,0.0,0,0,0,700,5")
            ReportWriter.WriteLine(Nagl4)
            ReportWriter.WriteLine("3,60.,12.,1,1.8,4.0,1.,0.0,0,0,0,700,5")
            ReportWriter.WriteLine(Nagl6)
            ReportWriter.WriteLine("3,144.5,7.5,1,1.6,3.5,1.,0.,0,0,0,400,5")
            ' Drops the last three characters of TimeString, so "14:05:33" becomes "14:05" and the
            ' header shows hours and minutes only.
            MojW = Mid(TimeString, 1, Len(TimeString) - 3)
            ReportWriter.WriteLine(Format(Now, "dd/MM/yy") + "   " + MojW)
            ReportWriter.WriteLine("3,145.,12.,1,1.5,3.2,1.,0.,0,0,0,400,5")
            ReportWriter.WriteLine(Wersja)

            ' Only the first file is closed here. The second writer must stay open for
            ' Zapis_dla_98BBX, so closing it too would make every later WriteLine fail.
            If w = 1 Then ReportWriter.Close()
        Next w
    End Sub

    ''' <summary>
    ''' Advances Akty by 8 and writes the closing block relative to that new value. It does not add
    ''' the later +12 to Akty, so the caller's final Akty is the entry value plus 8.
    ''' </summary>
    Sub WriteFooterLines()
        Akty = Akty + 8.0!
        If Language = 2 Then ReportWriter.WriteLine("8,1")
        ReportWriter.WriteLine("3,5.," + BP_KMod.FormatWithPoint(Akty, "##0.0") + ",1,1.5,3.5,1.,0.,0,0,0,400,5")
        ReportWriter.WriteLine(MessageTexts(10))
        ' These five records go (2, Akty-4), (171, Akty-4), (171, Akty+2), (2, Akty+2) and back to
        ' the first point. With Akty entering at 95.5, it becomes 103.5 and the points use 99.5
        ' and 105.5.
        ReportWriter.WriteLine("1,2.," + BP_KMod.FormatWithPoint(Akty - 4.0, "###0.0") + ",0,1")
        ReportWriter.WriteLine("1,171.," + BP_KMod.FormatWithPoint(Akty - 4.0, "###0.0") + ",1,1")
        ReportWriter.WriteLine("1,171.," + BP_KMod.FormatWithPoint(Akty + 2.0, "###0.0") + ",1,1")
        ReportWriter.WriteLine("1,2.," + BP_KMod.FormatWithPoint(Akty + 2.0, "###0.0") + ",1,1")
        ReportWriter.WriteLine("1,2.," + BP_KMod.FormatWithPoint(Akty - 4.0, "###0.0") + ",1,1")
        ' The last text record sits 12 below the new Akty, at 115.5 in the example above, and is
        ' followed by a single-space line.
        ReportWriter.WriteLine("3,10.," + BP_KMod.FormatWithPoint(Akty + 12.0, "##0.0") + ",1,1.5,3.5,1.,0.,0,0,0,400,5")
        ReportWriter.WriteLine(" ")
    End Sub

    ''' <summary>
    ''' Reads and discards Ile_rek lines from file number 1, which must already be open for input. A
    ''' count of 0 or less reads nothing.
    ''' </summary>
    Public Sub Przewin(ByVal Ile_rek)
        Dim Torl
        For i = 1 To Ile_rek
            Torl = LineInput(1)
        Next
    End Sub

    ''' <summary>
    ''' Clears Kontynuacja when Przel * SpanLength exceeds 14. With SpanLength in mm, the limit is
    ''' 14000 mm for KodPrzes 0 and about 4667 mm for KodPrzes 2. Any other KodPrzes leaves Przel at
    ''' 0, so the check always passes.
    ''' </summary>
    Public Sub Sprawdz_dlug()
        Dim Przel As Single
        ' Reset first, so a False left by an earlier check does not carry over when the span now
        ' fits.
        Kontynuacja = True
        Select Case KodPrzes
            Case 0
                Przel = 0.001
            Case 1
                Przel = 0.002
            Case 2
                Przel = 0.003
            Case 3
                Przel = 0.0011
            Case 4
                Przel = 0.0012
        End Select

        If Przel * (SpanLength) > 14 Then
            Kontynuacja = False
        End If
    End Sub

    ''' <summary>
    ''' Writes Litery between two records with opposite '@' offsets, -1 before and 1 after, ending
    ''' with a single-space line. The report calls it with "2" right after each " kN/m" text.
    ''' </summary>
    Sub WriteExponentLabel(ByVal Litery)
        ReportWriter.WriteLine("3,,@-1.,1,1.37,2.6,1.,0.,0,0,0,400,5") ' wykladnik -1
        ReportWriter.WriteLine(Litery)
        ReportWriter.WriteLine("3,,@1.,1,0.5,2.6,1.,0.,0,0,0,400,5") ' bez wykladnika
        ReportWriter.WriteLine(" ")
    End Sub

    ''' <summary>
    ''' Same three records as WriteExponentLabel with the offsets swapped, +1 before the text and -1
    ''' after.
    ''' </summary>
    Sub IndexL(ByVal Litery)
        ReportWriter.WriteLine("3,,@1.,1,1.37,2.6,1.,0.,0,0,0,400,5") ' wykladnik +1
        ReportWriter.WriteLine(Litery)
        ReportWriter.WriteLine("3,,@-1.,1,0.5,2.6,1.,0.,0,0,0,400,5") ' bez wykladnika
        ReportWriter.WriteLine(" ")
    End Sub

    ''' <summary>
    ''' Rebuilds Pla1.wyd and Pla.wyd from the current results and closes them. Every toolbar
    ''' handler and the Load handler call it before running W98_prt.exe.
    ''' </summary>
    Private Sub Zapis_dla_98BBX()
        Dim at As String
        Dim Tempo As String

        at = ""
        Tempo = ""

        ' Must come first, because it opens ReportWriter for everything written below.
        Glowka()

        Akty = 25.0!

        ' Only KodPrzes 0, 1 and 2 add a picture; any other value writes no image record.
        Select Case KodPrzes
            Case 0
                ReportWriter.WriteLine("5,5.,22.0,38.5,12.9")
                ReportWriter.WriteLine(Application.StartupPath + "\1cmod.bmp")
            Case 1
                ReportWriter.WriteLine("5,5.,22.0,70.7,12.9")
                ReportWriter.WriteLine(Application.StartupPath + "\2b.bmp")
            Case 2
                ReportWriter.WriteLine("5,5.,22.0,103.2,12.9")
                ReportWriter.WriteLine(Application.StartupPath + "\3b.bmp")
        End Select

        ReportWriter.WriteLine("3,5.,41.0,1,3.0,5.5,1.,0.,0,0,0,700,5")
        ' SpanLength is turned from mm to m with three decimals, e.g. 4500 gives "L = 4.500 m".
        ReportWriter.WriteLine("L = " + Format(SpanLength / 1000.0!, "##0.000") + " m")

        ReportWriter.WriteLine("3,5.,45.8,1,1.7,3.2,1.,0.,0,0,0,400,5")
        ReportWriter.WriteLine(MessageTexts(1) + "  " + Format(Bkas, "#000") & UnitMm)
        ' Ugie 0 or 1 picks the suffix. Any other value leaves at as "", so an empty text line is
        ' written at x 100.
        Select Case Ugie
            Case 0
                at = MessageTexts(2) + "150"
            Case 1
                at = MessageTexts(2) + "200"
        End Select
        ReportWriter.WriteLine("3,100.,45.8,1,1.7,3.2,1.,0.,0,0,0,400,5")
        ReportWriter.WriteLine(at)

        ReportWriter.WriteLine("3,5.,50.2,1,1.7,3.5,1.,0.,0,0,0,400,5")
        ReportWriter.WriteLine(MessageTexts(11) + "  " + Format(ConnectorSpacing, "") + UnitMm)
        ReportWriter.WriteLine("8,1")
        ReportWriter.WriteLine("3,107.,50.2,1,2.0,4.5,1.,0.,0,0,0,400,2")
        ReportWriter.WriteLine(" b")
        ReportWriter.WriteLine("8,0")
        IndexL(" b ")
        ReportWriter.WriteLine("3,,50.2,1,1.7,3.5,1.,0.,0,0,0,400,5")
        ReportWriter.WriteLine(" = " + Format(Beta_b, "#0.000"))

        If Language = 2 Then ReportWriter.WriteLine("8,1")
        ReportWriter.WriteLine("3,5.,54.6,1,1.7,3.5,1.,0.,0,0,0,400,5")
        ReportWriter.WriteLine(MessageTexts(3))
        ReportWriter.WriteLine("3,65.,54.6,1,1.7,3.5,1.,0.,0,0,0,400,5")
        ReportWriter.WriteLine(MessageTexts(5) + "  " + Format(qcharNP, "##0.00") + " kN/m")
        WriteExponentLabel("2")
        ReportWriter.WriteLine("3,107.,54.6,1,1.7,3.5,1.,0.,0,0,0,400,5")
        ReportWriter.WriteLine(MessageTexts(6) + "  " + Format(qcharPS, "##0.00") + " kN/m")
        WriteExponentLabel("2")

        ReportWriter.WriteLine("3,5.,59.0,1,1.7,3.5,1.,0.,0,0,0,400,5")
        ReportWriter.WriteLine(MessageTexts(4))
        ReportWriter.WriteLine("3,65.,59.0,1,1.7,3.5,1.,0.,0,0,0,400,5")
        ReportWriter.WriteLine(MessageTexts(5) + "  " + Format(DesignPressure, "##0.00") + " kN/m")
        WriteExponentLabel("2")
        ReportWriter.WriteLine("3,107,59.0,1,1.7,3.5,1.,0.,0,0,0,400,5")
        ReportWriter.WriteLine(MessageTexts(6) + "  " + Format(DesignSuction, "##0.00") + " kN/m")
        WriteExponentLabel("2")

        ' From here on the rows are placed relative to Akty, so optional rows push everything
        ' after them down by 4.4 each.
        Akty = 59.0!

        ' Only these two layouts get the extra support-width row.
        If KodPrzes = 1 Or KodPrzes = 2 Then
            Akty = Akty + 4.4
            at = "Szerokość podparcia pośredniego b = " + Format(SupportWidth, "##00") + UnitMm
            ReportWriter.WriteLine("3,5.," + BP_KMod.FormatWithPoint(Akty, "##0.0") + ",1,1.7,3.5,1.,0.,0,0,0,400,5")
            ReportWriter.WriteLine(MessageTexts(7) + " b =" + Format(SupportWidth, "##00") + UnitMm)
        End If

        ' The reduction row appears only below 0.99. For example, Reduk 0.85 prints 100*(1-0.85) =
        ' 15 as " 15%".
        If Reduk < 0.99 Then
            Akty = Akty + 4.4
            ReportWriter.WriteLine("3,5.," + BP_KMod.FormatWithPoint(Akty, "##0.0") + ",1,1.5,3.5,1.,0.,0,0,0,400,5")
            ReportWriter.WriteLine(MessageTexts(12) + " (" + Format(Redukmm, "#00.0") + " mm)")
            ReportWriter.WriteLine("3,," + BP_KMod.FormatWithPoint(Akty, "##0.0") + ",1,1.5,3.5,1.,0.,0,0,0,400,5")
            ReportWriter.WriteLine(" " + MessageTexts(17) + Format(100 * (1.0! - Reduk), " 00") + "%")
        End If

        ' Gap before the heading block; the notes under it use this same Akty without advancing
        ' it.
        Akty = Akty + 8.0!

        ReportWriter.WriteLine("3,5.," + BP_KMod.FormatWithPoint(Akty, "##0.0") + ",1,3,5.,1.,0.,0,0,0,400,5")
        ReportWriter.WriteLine(MessageTexts(13))
        ' Spans below 3000 mm get a note with L = 3000 mm on the heading's row, through a record
        ' with an empty x field.
        If SpanLength < 3000 Then
            ReportWriter.WriteLine("3,," + BP_KMod.FormatWithPoint(Akty, "##0.0") + ",1,1.7,3.5,1.,0.,0,0,0,400,5")
            ReportWriter.WriteLine("   " + MessageTexts(14) + " L = 3000 mm")
        End If

        ' Likewise, KodPrzes 1 or 2 with SupportWidth over 300 adds a note with b = 300 mm at the
        ' same Akty.
        Select Case KodPrzes
            Case 1, 2
                If SupportWidth > 300 Then
                    ReportWriter.WriteLine("3,," + BP_KMod.FormatWithPoint(Akty, "##0.0") + ",1,1.7,3.5,1.,0.,0,0,0,400,5")
                    ReportWriter.WriteLine("   " + MessageTexts(14) + " b = 300 mm")
                End If
        End Select

        ' SearchMode chooses the results block: 1 lists one tray, 2 a table of all matching trays,
        ' and 3 one chosen thickness. Any other value writes no results rows.
        Select Case SearchMode
            Case 1
                Akty = Akty + 4.4
                ' Ident needs at least 8 characters; "P" is inserted at index 8, e.g. "ABCDEFGH12"
                ' becomes "ABCDEFGHP12".
                Tempo = Ident.insert(8, "P")
                ReportWriter.WriteLine("3,5.," + BP_KMod.FormatWithPoint(Akty, "##0.0") + ",1,1.7,3.5,1.,0.,0,0,0,400,5")
                ReportWriter.WriteLine(Tempo + "  t = " + BP_KMod.FormatWithPoint(TrayThicknesses(LightestTrayNumber), "#0.00") + UnitMm)

                ReportWriter.WriteLine("3,58.," + BP_KMod.FormatWithPoint(Akty, "##0.0") + ",1,1.7,3.5,1.,0.,0,0,0,400,5")
                ReportWriter.WriteLine(MessageTexts(9) + "  " + BP_KMod.FormatWithPoint(SelectedWeight, "#0.000") + " kN/m")
                WriteExponentLabel("2")

                '-----------------------------------------
                Akty = Akty + 4.4
                ReportWriter.WriteLine("3,5.," + BP_KMod.FormatWithPoint(Akty, "##0.0") + ",1,1.7,3.5,1.,0.,0,0,0,400,5")
                ReportWriter.WriteLine(MessageTexts(8))
                ReportWriter.WriteLine("3,65.," + BP_KMod.FormatWithPoint(Akty, "##0.0") + ",1,1.7,3.5,1.,0.,0,0,0,400,5")
                ReportWriter.WriteLine(MessageTexts(5))
                ReportWriter.WriteLine("3,85.," + BP_KMod.FormatWithPoint(Akty, "##0.0") + ",1,1.7,3.5,1.,0.,0,0,0,400,5")
                ReportWriter.WriteLine(MessageTexts(15))
                ReportWriter.WriteLine("3,100.," + BP_KMod.FormatWithPoint(Akty, "##0.0") + ",1,1.7,3.5,1.,0.,0,0,0,400,5")
                ' Utilization ratios are printed as percentages with one decimal, e.g. 0.873 gives
                ' "87.3 %".
                ReportWriter.WriteLine(Format(100 * UtilizationW(LightestTrayNumber), "##0.0") + " %")

                Akty = Akty + 4.4
                ReportWriter.WriteLine("3,85.," + BP_KMod.FormatWithPoint(Akty, "##0.0") + ",1,1.7,3.5,1.,0.,0,0,0,400,5")
                ReportWriter.WriteLine(MessageTexts(16))
                ReportWriter.WriteLine("3,100.," + BP_KMod.FormatWithPoint(Akty, "##0.0") + ",1,1.7,3.5,1.,0.,0,0,0,400,5")
                ReportWriter.WriteLine(Format(100 * UtilizationU(LightestTrayNumber), "##0.0") + " %")

                Akty = Akty + 4.4
                ReportWriter.WriteLine("3,65.," + BP_KMod.FormatWithPoint(Akty, "##0.0") + ",1,1.7,3.5,1.,0.,0,0,0,400,5")
                ReportWriter.WriteLine(MessageTexts(6))
                ReportWriter.WriteLine("3,85.," + BP_KMod.FormatWithPoint(Akty, "##0.0") + ",1,1.7,3.5,1.,0.,0,0,0,400,5")
                ReportWriter.WriteLine(MessageTexts(15))
                ReportWriter.WriteLine("3,100.," + BP_KMod.FormatWithPoint(Akty, "##0.0") + ",1,1.7,3.5,1.,0.,0,0,0,400,5")
                ReportWriter.WriteLine(Format(100 * UtilizationSW(LightestTrayNumber), "##0.0") + " %")
                Akty = Akty + 4.4
                ReportWriter.WriteLine("3,85.," + BP_KMod.FormatWithPoint(Akty, "##0.0") + ",1,1.7,3.5,1.,0.,0,0,0,400,5")
                ReportWriter.WriteLine(MessageTexts(16))
                ReportWriter.WriteLine("3,100.," + BP_KMod.FormatWithPoint(Akty, "##0.0") + ",1,1.7,3.5,1.,0.,0,0,0,400,5")
                ReportWriter.WriteLine(Format(100 * UtilizationSU(LightestTrayNumber), "##0.0") + " %")

            ' Writes a three-row header for the table. The label columns at x 75, 92, 109 and 126
            ' match the value columns of each tray row below.
            Case 2
                Akty = Akty + 4.4
                ReportWriter.WriteLine("3,78.," + BP_KMod.FormatWithPoint(Akty, "##0.0") + ",1,1.7,3.5,1.,0.,0,0,0,400,5")
                ReportWriter.WriteLine(MessageTexts(8))
                Akty = Akty + 4.4
                ReportWriter.WriteLine("3,55.," + BP_KMod.FormatWithPoint(Akty, "##0.0") + ",1,1.7,3.5,1.,0.,0,0,0,400,5")
                ReportWriter.WriteLine(MessageTexts(9))
                ReportWriter.WriteLine("3,78.," + BP_KMod.FormatWithPoint(Akty, "##0.0") + ",1,1.7,3.5,1.,0.,0,0,0,400,5")
                ReportWriter.WriteLine(MessageTexts(5))
                ReportWriter.WriteLine("3,102.," + BP_KMod.FormatWithPoint(Akty, "##0.0") + ",1,1.7,3.5,1.,0.,0,0,0,400,5")
                ReportWriter.WriteLine(MessageTexts(6))

                Akty = Akty + 4.4
                ReportWriter.WriteLine("3,55.," + BP_KMod.FormatWithPoint(Akty, "##0.0") + ",1,1.7,3.5,1.,0.,0,0,0,400,5")
                ReportWriter.WriteLine("kN/m")
                WriteExponentLabel("2")
                ReportWriter.WriteLine("3,75.," + BP_KMod.FormatWithPoint(Akty, "##0.0") + ",1,1.7,3.5,1.,0.,0,0,0,400,5")
                ReportWriter.WriteLine(MessageTexts(15))
                ReportWriter.WriteLine("3,92.," + BP_KMod.FormatWithPoint(Akty, "##0.0") + ",1,1.7,3.5,1.,0.,0,0,0,400,5")
                ReportWriter.WriteLine(MessageTexts(16))
                ReportWriter.WriteLine("3,109.," + BP_KMod.FormatWithPoint(Akty, "##0.0") + ",1,1.7,3.5,1.,0.,0,0,0,400,5")
                ReportWriter.WriteLine(MessageTexts(15))
                ReportWriter.WriteLine("3,126.," + BP_KMod.FormatWithPoint(Akty, "##0.0") + ",1,1.7,3.5,1.,0.,0,0,0,400,5")
                ReportWriter.WriteLine(MessageTexts(16))

                ' Only sheets with ZnalW(i) > 0 get a row, so the page height grows with the
                ' number of matches. Each TrayNames(i) must be at least 8 characters long for the
                ' Insert.
                For i = 1 To Ile_blach
                    If ZnalW(i) > 0 Then
                        Akty = Akty + 4.4

                        Tempo = TrayNames(i).Insert(8, "P")

                        ReportWriter.WriteLine("3,2.," + BP_KMod.FormatWithPoint(Akty, "##0.0") + ",1,1.7,3.5,1.,0.,0,0,0,400,5")
                        ReportWriter.WriteLine(Tempo + "  t = " + Format(TrayThicknesses(i), "#0.00") + UnitMm)
                        ReportWriter.WriteLine("3,55.," + BP_KMod.FormatWithPoint(Akty, "##0.0") + ",1,1.7,3.5,1.,0.,0,0,0,400,5")
                        ReportWriter.WriteLine(Format(TrayWeights(i), "#0.000"))
                        ReportWriter.WriteLine("3,75.," + BP_KMod.FormatWithPoint(Akty, "##0.0") + ",1,1.7,3.5,1.,0.,0,0,0,400,5")
                        ReportWriter.WriteLine(Format(100 * UtilizationW(i), "##0.0") + " %")
                        ' ---------------------------------------------
                        ReportWriter.WriteLine("3,92.," + BP_KMod.FormatWithPoint(Akty, "##0.0") + ",1,1.7,3.5,1.,0.,0,0,0,400,5")
                        ReportWriter.WriteLine(Format(100 * UtilizationU(i), "##0.0") + " %")
                        ' ---------------------------------------------
                        ReportWriter.WriteLine("3,109.," + BP_KMod.FormatWithPoint(Akty, "##0.0") + ",1,1.7,3.5,1.,0.,0,0,0,400,5")
                        ReportWriter.WriteLine(Format(100 * UtilizationSW(i), "##0.0") + " %")
                        ' ---------------------------------------------
                        ReportWriter.WriteLine("3,126.," + BP_KMod.FormatWithPoint(Akty, "##0.0") + ",1,1.7,3.5,1.,0.,0,0,0,400,5")
                        ReportWriter.WriteLine(Format(100 * UtilizationSU(i), "#0.0") + " %")
                    End If
                Next i

            ' Same layout as SearchMode 1, but it reads the scalar utilizations UtilizationWW,
            ' UtilizationUU, UtilizationWS and UtilizationUS instead of array entries.
            Case 3

                Akty = Akty + 4.4
                Tempo = Ident.insert(8, "P")
                ReportWriter.WriteLine("3,5.," + BP_KMod.FormatWithPoint(Akty, "##0.0") + ",1,1.7,3.5,1.,0.,0,0,0,400,5")
                ' This case takes the thickness from Thicknesses(SelectedThicknessNumber), not
                ' TrayThicknesses.
                ReportWriter.WriteLine(Tempo + "  t = " + Format(Thicknesses(SelectedThicknessNumber), "#0.00") + UnitMm)

                ReportWriter.WriteLine("3,58.," + BP_KMod.FormatWithPoint(Akty, "##0.0") + ",1,1.7,3.5,1.,0.,0,0,0,400,5")
                ReportWriter.WriteLine(MessageTexts(9) + "  " + Format(SelectedWeight, "#0.000") + " kN/m")
                WriteExponentLabel("2")

                '-----------------------------------------
                Akty = Akty + 4.4
                ReportWriter.WriteLine("3,5.," + BP_KMod.FormatWithPoint(Akty, "##0.0") + ",1,1.7,3.5,1.,0.,0,0,0,400,5")
                ReportWriter.WriteLine(MessageTexts(8))
                ReportWriter.WriteLine("3,65.," + BP_KMod.FormatWithPoint(Akty, "##0.0") + ",1,1.7,3.5,1.,0.,0,0,0,400,5")
                ReportWriter.WriteLine(MessageTexts(5))
                ReportWriter.WriteLine("3,85.," + BP_KMod.FormatWithPoint(Akty, "##0.0") + ",1,1.7,3.5,1.,0.,0,0,0,400,5")
                ReportWriter.WriteLine(MessageTexts(15))
                ReportWriter.WriteLine("3,100.," + BP_KMod.FormatWithPoint(Akty, "##0.0") + ",1,1.7,3.5,1.,0.,0,0,0,400,5")
                ReportWriter.WriteLine(Format(100 * UtilizationWW, "##0.0") + " %")

                Akty = Akty + 4.4
                ReportWriter.WriteLine("3,85.," + BP_KMod.FormatWithPoint(Akty, "##0.0") + ",1,1.7,3.5,1.,0.,0,0,0,400,5")
                ReportWriter.WriteLine(MessageTexts(16))
                ReportWriter.WriteLine("3,100.," + BP_KMod.FormatWithPoint(Akty, "##0.0") + ",1,1.7,3.5,1.,0.,0,0,0,400,5")
                ReportWriter.WriteLine(Format(100 * UtilizationUU, "##0.0") + " %")

                Akty = Akty + 4.4
                ReportWriter.WriteLine("3,65.," + BP_KMod.FormatWithPoint(Akty, "##0.0") + ",1,1.7,3.5,1.,0.,0,0,0,400,5")
                ReportWriter.WriteLine(MessageTexts(6))
                ReportWriter.WriteLine("3,85.," + BP_KMod.FormatWithPoint(Akty, "##0.0") + ",1,1.7,3.5,1.,0.,0,0,0,400,5")
                ReportWriter.WriteLine(MessageTexts(15))
                ReportWriter.WriteLine("3,100.," + BP_KMod.FormatWithPoint(Akty, "##0.0") + ",1,1.7,3.5,1.,0.,0,0,0,400,5")
                ReportWriter.WriteLine(Format(100 * UtilizationWS, "##0.0") + " %")
                Akty = Akty + 4.4
                ReportWriter.WriteLine("3,85.," + BP_KMod.FormatWithPoint(Akty, "##0.0") + ",1,1.7,3.5,1.,0.,0,0,0,400,5")
                ReportWriter.WriteLine(MessageTexts(16))
                ReportWriter.WriteLine("3,100.," + BP_KMod.FormatWithPoint(Akty, "##0.0") + ",1,1.7,3.5,1.,0.,0,0,0,400,5")
                ReportWriter.WriteLine(Format(100 * UtilizationUS, "##0.0") + " %")
        End Select
        Select Case SearchMode
            Case 1
            Case 2
            Case 3
        End Select

        ' Together these add 6.5 before the footer. Traced for KodPrzes 0, Reduk at least 0.99 and
        ' SearchMode 1: 59, then 67, then five steps of 4.4 reach 89.0, then 95.5, and the footer
        ' ends at 103.5.
        Akty = Akty + 2.0!

        Akty = Akty + 4.5
        Select Case SearchMode
            Case 3

            Case Else
        End Select
        ' WriteFooterLines must run while the writer is still open.
        WriteFooterLines()
        ' Closing flushes Pla.wyd, so W98_prt.exe started afterwards sees the complete body.
        ReportWriter.Close()

    End Sub

    ''' <summary>
    ''' Saves settings, closes every file opened by number, sets KoniecG to 1 and shows BP_KDane
    ''' after this form closes.
    ''' </summary>
    Private Sub tbrWroc_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles tbrWroc.Click

        SaveConfig()
        FileClose()

        KoniecG = 1

        Me.Close()
        BP_KDane.Show()


    End Sub
    Private Sub ToolStrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

    End Sub

    ''' <summary>
    ''' Writes a W_KK.txt whose first line starts with -1 and then lists Pla.wyd and Pla1.wyd. It
    ''' then rebuilds the report, runs W98_prt.exe and shows $a1.emf.
    ''' </summary>
    Private Sub tbrDrukuj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintButton.Click
        FileOpen(1, Application.StartupPath + "\W_KK.txt", OpenMode.Output)
        Print(1, "-1, 1.0, 0.5, 0.9", vbCrLf)
        Print(1, Application.StartupPath + "\Pla.wyd" + vbCrLf)
        Print(1, Application.StartupPath + "\Pla1.wyd" + vbCrLf)
        FileClose(1)

        ' The report is regenerated on every click, so the files always match the current results.
        Call Zapis_dla_98BBX()

        Dim pid As Integer
        ' Shell with Wait True blocks until the program exits or 10000 ms pass; the program is
        ' started hidden and gets the quoted path of W_KK.txt as its only argument.
        pid = Shell(Chr(34) + Application.StartupPath + "\W98_prt.exe" + Chr(34) + " " + Chr(34) + Application.StartupPath + "\W_KK.txt" + Chr(34), AppWinStyle.Hide, True, 10000)

        ' Read only after Shell returns, so the preview comes from this run's output.
        fs = New FileStream(Application.StartupPath + "\$a1.emf", FileMode.Open, FileAccess.Read)
        PictureBox1.Image = Image.FromStream(fs)
        fs.Close()

    End Sub

    ''' <summary>
    ''' Same shutdown as the back button, except KoniecG is 0 and no other form is shown.
    ''' </summary>
    Private Sub tbrExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrExit.Click
        SaveConfig()
        FileClose()
        KoniecG = 0
        Me.Close()

    End Sub

    ''' <summary>
    ''' Same order as the print handler, but the control file starts with mode 2.
    ''' </summary>
    Private Sub tbrZapiszEMF_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveEmfButton.Click
        Dim pid As Integer

        FileOpen(1, Application.StartupPath + "\W_KK.txt", OpenMode.Output)
        Print(1, "2, 1.0, 0.5, 0.9", vbCrLf)
        Print(1, Application.StartupPath + "\Pla.wyd" + vbCrLf)
        Print(1, Application.StartupPath + "\Pla1.wyd" + vbCrLf)
        FileClose(1)

        Call Zapis_dla_98BBX()

        pid = Shell(Chr(34) + Application.StartupPath + "\W98_prt.exe" + Chr(34) + " " + Chr(34) + Application.StartupPath + "\W_KK.txt" + Chr(34), AppWinStyle.Hide, True, 10000)

        fs = New FileStream(Application.StartupPath + "\$a1.emf", FileMode.Open, FileAccess.Read)
        PictureBox1.Image = Image.FromStream(fs)
        fs.Close()

    End Sub

    ''' <summary>
    ''' Runs W98_prt.exe twice. The first run uses mode -20 and updates the preview from $a2.emf;
    ''' the second uses mode 3 on the same report files without rebuilding them.
    ''' </summary>
    Private Sub tbrKoment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrKoment.Click

        FileOpen(1, Application.StartupPath + "\W_KK.txt", OpenMode.Output)

        Print(1, "-20, 1.0, 0.5, 0.9", vbCrLf)           ' tytul tytuly uzyte
        Print(1, Application.StartupPath + "\Pla.wyd", vbCrLf)      ' plik z tytulem
        Print(1, Application.StartupPath + "\Pla1.wyd", vbCrLf)      ' plik z tytulem
        FileClose(1)

        ' Shown modally, so the report is rebuilt only after this dialog closes.
        BP_KTytul.ShowDialog()

        Call Zapis_dla_98BBX()

        Dim pid As Integer
        pid = Shell(Chr(34) + Application.StartupPath + "\W98_prt.exe" + Chr(34) + " " + Chr(34) + Application.StartupPath + "\W_KK.txt" + Chr(34), AppWinStyle.Hide, True, 10000)

        ' This mode's preview is $a2.emf, not $a1.emf.
        fs = New FileStream(Application.StartupPath + "\$a2.emf", FileMode.Open, FileAccess.Read)
        PictureBox1.Image = Image.FromStream(fs)
        fs.Close()

        ' W_KK.txt is overwritten for the second run; Pla.wyd and Pla1.wyd are reused as written
        ' above.
        FileOpen(1, Application.StartupPath + "\W_KK.txt", OpenMode.Output)

        Print(1, "3, 1.0, 0.5, 0.9", vbCrLf)           ' dane techniczne
        Print(1, Application.StartupPath + "\Pla.wyd", vbCrLf)
        Print(1, Application.StartupPath + "\Pla1.wyd", vbCrLf)
        FileClose(1)

        pid = Shell(Chr(34) + Application.StartupPath + "\W98_prt.exe" + Chr(34) + " " + Chr(34) + Application.StartupPath + "\W_KK.txt" + Chr(34), AppWinStyle.Hide, True, 10000)

    End Sub

    ''' <summary>
    ''' Same sequence as the other print handlers, with mode 1 in the control file.
    ''' </summary>
    Private Sub tbrDrukujw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintWithDialogButton.Click
        FileOpen(1, Application.StartupPath + "\W_KK.txt", OpenMode.Output)
        Print(1, "1, 1.0, 0.5, 0.9", vbCrLf)
        Print(1, Application.StartupPath + "\Pla.wyd" + vbCrLf)
        Print(1, Application.StartupPath + "\Pla1.wyd" + vbCrLf)
        FileClose(1)

        Call Zapis_dla_98BBX()

        Dim pid As Integer
        pid = Shell(Chr(34) + Application.StartupPath + "\W98_prt.exe" + Chr(34) + " " + Chr(34) + Application.StartupPath + "\W_KK.txt" + Chr(34), AppWinStyle.Hide, True, 10000)

        fs = New FileStream(Application.StartupPath + "\$a1.emf", FileMode.Open, FileAccess.Read)
        PictureBox1.Image = Image.FromStream(fs)
        fs.Close()

    End Sub

    ''' <summary>
    ''' On opening, sets the caption and builds the report. It sizes PictureBox1 and the scroll bar
    ''' from the final Akty, then runs W98_prt.exe twice in the same order as tbrKoment_Click, but
    ''' without the title dialog.
    ''' </summary>
    Private Sub BX_Wyniki_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Napisy(3) As String

        Napisy(0) = "Kasety - Seltanix"
        Napisy(1) = "Wall Trays - Seltanix"
        Napisy(2) = "Κасеты - Seltanix"
        Napisy(3) = "Kazetta Seltanix"
        ' Language indexes the four captions directly, so it must be 0 to 3; any other value
        ' throws IndexOutOfRangeException.
        Me.Text = Napisy(Language)

        ' Frees file number 1 in case it is still open before FileOpen reuses it.
        FileClose(1)

        Dim pid As Integer
        FileOpen(1, Application.StartupPath + "\W_KK.txt", OpenMode.Output)

        Print(1, "-20, 1.0, 0.5, 0.9", vbCrLf)           ' tytul tytuly uzyte
        Print(1, Application.StartupPath + "\Pla.wyd", vbCrLf)      ' plik z tytulem
        Print(1, Application.StartupPath + "\Pla1.wyd", vbCrLf)

        FileClose(1)

        Call Zapis_dla_98BBX()

        ' Uses Akty left by Zapis_dla_98BBX. With the traced final value of 103.5, the height is
        ' (103.5+5)*5 = 542.5, which becomes 542 in the Integer property.
        PictureBox1.Height = (Akty + 5.0) * 5
        VScrollBar1.Top = ToolStrip1.Height
        VScrollBar1.Height = Me.Height - ToolStrip1.Height - 50

        ' A negative minimum makes VScrollBar1_Scroll set Top to the toolbar height at the top
        ' position, e.g. a 25-pixel toolbar gives Top 25.
        VScrollBar1.Minimum = 0 - ToolStrip1.Height
        ' The maximum shrinks as the form grows and is based on 0.76 of the form height.
        VScrollBar1.Maximum = PictureBox1.Height - 0.76 * Me.Height
        VScrollBar1.Left = PictureBox1.Width

        Clipboard.Clear()
        ' The first run uses the -20 control file written above and produces $a2.emf for the
        ' preview.
        pid = Shell(Chr(34) + Application.StartupPath + "\W98_prt.exe" + Chr(34) + " " + Chr(34) + Application.StartupPath + "\W_KK.txt" + Chr(34), AppWinStyle.Hide, True, 10000)

        fs = New FileStream(Application.StartupPath + "\$a2.emf", FileMode.Open, FileAccess.Read)
        PictureBox1.Image = Image.FromStream(fs)
        fs.Close()

        ' The second run switches the control file to mode 3 on the same report files.
        FileOpen(1, Application.StartupPath + "\W_KK.txt", OpenMode.Output)

        Print(1, "3, 1.0, 0.5, 0.9", vbCrLf)           ' dane techniczne
        Print(1, Application.StartupPath + "\Pla.wyd", vbCrLf)
        Print(1, Application.StartupPath + "\Pla1.wyd", vbCrLf)
        FileClose(1)

        pid = Shell(Chr(34) + Application.StartupPath + "\W98_prt.exe" + Chr(34) + " " + Chr(34) + Application.StartupPath + "\W_KK.txt" + Chr(34), AppWinStyle.Hide, True, 10000)
    End Sub

    ''' <summary>
    ''' Moves the picture up by the scroll value, so larger values show lower parts of the report.
    ''' </summary>
    Private Sub VScrollBar1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles VScrollBar1.Scroll
        PictureBox1.Top = 0 - VScrollBar1.Value

    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

    End Sub

    ' --------------------------------------------------------------------  obsluga styk

    Private Sub tbrStyki_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrStyki.Click

        Dim a As Integer, b As Integer, Typ As String, Nazwa As String

        Typ = ""

        ' Takes the last five characters of Nazwa_profilu, e.g. length 12 gives characters 8 to
        ' 12. A name shorter than five characters makes the start 0 or less, and Mid then throws.
        Typ = Mid(Nazwa_profilu, Len(Nazwa_profilu) - 4, Len(Nazwa_profilu))

        ' Cuts a copy of the name at its first space, e.g. "ABC 12345" gives "ABC", so
        ' Nazwa_profilu stays whole for the next click. A space in the last position is not checked.
        Nazwa = Nazwa_profilu
        For b = 1 To Len(Nazwa) - 1
            If Mid(Nazwa, b, 1) = " " Then
                Nazwa = Mid(Nazwa, 1, b - 1)
                Exit For
            End If
        Next

        ' FreeFile returns the next unused file number but opens nothing.
        a = FreeFile()        '+++ nowe dla styk

        Dim pid As Integer

        ' Timeout -1 with Wait True blocks this handler until BP2_Styki.exe exits; it is started
        ' with focus and with no arguments.
        pid = Shell(Chr(34) + Application.StartupPath + "\Styki\BP2_Styki.exe" + Chr(34), AppWinStyle.NormalFocus, True, -1)

    End Sub

End Class
