' Stand-in for W98_prt.exe, the outside renderer that draws the sheet files of ResultsForm to a
' printer or a picture; that program is not part of this project and is not rebuilt. This one
' draws the records of Pla.wyd on a white picture at 5 px per mm, saves it as PNG data under
' $a2.emf (mode -20) or $a1.emf (any other mode) in its own folder, and prints nothing.
Module W98_prt
    ' Records are in mm with y downwards; the picture has 5 px per mm.
    Const Skala As Single = 5

    ' Paths in the control file may hold backslashes.
    Function Sciezka(ByVal Tekst As String) As String
        Return Trim(Tekst).Replace("\"c, IO.Path.DirectorySeparatorChar)
    End Function

    Sub Main(ByVal Args() As String)
        ' Started as "folder\W98_prt.exe", Mono takes the folder's parent for the base directory.
        Dim Folder As String = IO.Path.GetDirectoryName(Sciezka(Reflection.Assembly.GetEntryAssembly().Location))
        Dim Sterowanie() As String = IO.File.ReadAllLines(Sciezka(Args(0)))
        Dim Rekordy() As String = IO.File.ReadAllLines(Sciezka(Sterowanie(1)), Text.Encoding.Unicode)
        Dim Obraz As New Bitmap(900, 3000)
        Dim g As Graphics = Graphics.FromImage(Obraz)
        Dim Pioro As New Pen(Color.Black, 1)
        Dim X, Y, TekstX, TekstY, Dol As Single
        Dim i As Integer
        g.Clear(Color.White)
        g.TextRenderingHint = Text.TextRenderingHint.AntiAlias
        Do While i < Rekordy.Length
            Dim p() As String = Rekordy(i).Split(","c)
            Select Case Trim(p(0))
                Case "1", "14"
                    ' x, y, pen: 0 moves, 1 draws a line from the last point.
                    If p.Length >= 4 Then
                        If Trim(p(3)) = "1" Then g.DrawLine(Pioro, Skala * X, Skala * Y, Skala * CSng(Val(p(1))), Skala * CSng(Val(p(2))))
                        X = Val(p(1))
                        Y = Val(p(2))
                        Dol = Math.Max(Dol, Y)
                    End If
                Case "3"
                    ' x (empty: after the last text), y of the baseline ("@": a shift), and the
                    ' text's height in field 5 and weight in field 11; the text is the next line.
                    i = i + 1
                    If Trim(p(1)) <> "" Then TekstX = Val(p(1))
                    If p(2).StartsWith("@") Then TekstY = TekstY + Val(p(2).Substring(1)) Else TekstY = Val(p(2))
                    Dim Styl As FontStyle = If(Val(p(11)) >= 700, FontStyle.Bold, FontStyle.Regular)
                    Using Czcionka As New Font(FontFamily.GenericSansSerif, 0.85! * Skala * CSng(Val(p(5))), Styl, GraphicsUnit.Pixel)
                        Dim Wznos As Single = Czcionka.Size * Czcionka.FontFamily.GetCellAscent(Styl) / Czcionka.FontFamily.GetEmHeight(Styl)
                        g.DrawString(Rekordy(i), Czcionka, Brushes.Black, Skala * TekstX, Skala * TekstY - Wznos)
                        TekstX = TekstX + g.MeasureString(Rekordy(i), Czcionka).Width / Skala
                    End Using
                    Dol = Math.Max(Dol, TekstY)
                Case "5"
                    ' A picture's place: x, y, width, height; its file on the next line is not read.
                    i = i + 1
                    g.DrawRectangle(Pioro, Skala * CSng(Val(p(1))), Skala * CSng(Val(p(2))), Skala * CSng(Val(p(3))), Skala * CSng(Val(p(4))))
                    Dol = Math.Max(Dol, CSng(Val(p(2)) + Val(p(4))))
            End Select
            i = i + 1
        Loop
        Dim Nazwa As String = If(Trim(Split(Sterowanie(0), ",")(0)) = "-20", "$a2.emf", "$a1.emf")
        Dim Arkusz As Bitmap = Obraz.Clone(New Rectangle(0, 0, 900, CInt(Math.Min((Dol + 5) * Skala, 3000))), Obraz.PixelFormat)
        Arkusz.Save(IO.Path.Combine(Folder, Nazwa), Imaging.ImageFormat.Png)
    End Sub
End Module
