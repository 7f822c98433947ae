''' <summary>
''' Drives the data form through whole calculations and checks the sheet file Pla.wyd, the preview
''' picture and BPK.cfg that they leave behind. Each test deletes BPK.cfg first, so the form starts
''' from its own defaults rather than from an earlier test's input. Windows that open modally are
''' handled by a ProgramFolder timer that runs inside their message loop, so a button click on the
''' data form returns only after that window has been answered. Results are captured inside the
''' handler while the window is still open, and asserted afterwards.
''' </summary>
<Collection("Program")>
Public Class SheetTests
    Function Arkusz() As String
        ' The sheet is read as UTF-16, matching how the program writes it.
        Return IO.File.ReadAllText(ProgramFolder.Plik("Pla.wyd"), Text.Encoding.Unicode)
    End Function

    ' The preview shows the picture that the renderer's stand-in saved.
    Sub AssertShows(ByVal Podglad As Image, ByVal Nazwa As String)
        ' Disposing the bitmap releases its file, which the loop at 127 deletes again.
        Using Obraz As New Bitmap(ProgramFolder.Plik(Nazwa))
            Assert.Equal(Obraz.Size, Podglad.Size)
            ' One pixel at (300, 200) stands for the whole picture, so both images must be at
            ' least 301 by 201 pixels.
            Assert.Equal(Obraz.GetPixel(300, 200), DirectCast(Podglad, Bitmap).GetPixel(300, 200))
        End Using
    End Sub

    <Fact>
    Sub CalculateShowsTheSheetWithThePictureAndExitEndsTheProgram()
        IO.File.Delete(ProgramFolder.Plik("BPK.cfg"))
        Dim Sheet As String = Nothing
        Dim Podglad As Image = Nothing
        Using f = ProgramFolder.Started(),
              Zegar = ProgramFolder.Answering(Of ResultsForm)(Sub(r)
                                                                  Sheet = Arkusz()
                                                                  Podglad = r.PictureBox1.Image
                                                                  r.tbrExit.PerformClick()
                                                              End Sub)
            f.txtL.Text = "6500"
            f.btnCalculate.PerformClick()
            ' Exit on the results window has closed the data form by the time Calculate returns.
            Assert.True(f.IsDisposed)
        End Using
        AssertShows(Podglad, "$a2.emf")
        Assert.StartsWith("14,178.,0.,0,1" & Environment.NewLine & "14,178.,0.,1,1" & Environment.NewLine, Sheet)
        Assert.Contains("L = 6.500 m", Sheet)
        Assert.Contains("LT120600P S320  t = 1.25 mm", Sheet)
        Assert.Contains("0.70 kN/m", Sheet)
        ' 100·1.05·6.5²/8/6.35 ≈ 87.33, which formats as 87.3 with the current culture's decimal
        ' separator.
        Assert.Contains(Format(100 * 1.05 * 6.5 ^ 2 / 8 / 6.35, "##0.0") & " %", Sheet)
        ' The third line of BPK.cfg pairs the entered value with its key, showing the input was
        ' saved.
        Assert.Equal("6500   Rozp_L", IO.File.ReadAllLines(ProgramFolder.Plik("BPK.cfg"))(2))
    End Sub

    <Fact>
    Sub BackShowsTheDataFormAndTheNextCalculationItsNewResults()
        IO.File.Delete(ProgramFolder.Plik("BPK.cfg"))
        Dim Sheets As New List(Of String)
        ' Back shows the form that the program started, its default instance.
        Dim f = ProgramFolder.Started(My.MyProject.Forms.BP_KDane)
        ' The first results window goes Back and the second exits, so exactly two sheets are
        ' collected.
        Using Zegar = ProgramFolder.Answering(Of ResultsForm)(Sub(r)
                                                                  Sheets.Add(Arkusz())
                                                                  If Sheets.Count = 1 Then r.tbrWroc.PerformClick() Else r.tbrExit.PerformClick()
                                                              End Sub)
            f.btnCalculate.PerformClick()
            Assert.True(f.Visible)
            f.cboMode.SelectedIndex = 1
            f.btnCalculate.PerformClick()
        End Using
        Assert.DoesNotContain("t = 1.25 mm", Sheets(0))
        Assert.Contains("LT120600P S320  t = 1.00 mm", Sheets(1))
        Assert.Contains("LT120600P S320  t = 1.25 mm", Sheets(1))
    End Sub

    <Fact>
    Sub HeadersAreSavedAndStandOnTheRedrawnSheetAndPrintsRedrawIt()
        IO.File.Delete(ProgramFolder.Plik("BPK.cfg"))
        Using f = ProgramFolder.Started(),
              r As New ResultsForm,
              Zegar = ProgramFolder.Answering(Of BP_KTytul)(Sub(t)
                                                                t.Text1_0.Text = "Hall 7"
                                                                t.Text1_1.Text = "North wall"
                                                                t.cmdDalej.PerformClick()
                                                            End Sub)
            ' The steps are called directly and the results form is shown modelessly, so the test
            ' keeps control while the timer answers the header window.
            f.PobierzDane()
            f.Oblicz()
            r.Show()
            r.tbrKoment.PerformClick()
            Assert.Contains("Hall 7" & Environment.NewLine & "3,60.,12.", Arkusz())
            Assert.Contains("North wall", Arkusz())
            AssertShows(r.PictureBox1.Image, "$a2.emf")
            ' Deleting $a1.emf first means the assertion passes only if this button wrote it
            ' again.
            For Each Przycisk In {r.PrintButton, r.PrintWithDialogButton, r.SaveEmfButton}
                IO.File.Delete(ProgramFolder.Plik("$a1.emf"))
                Przycisk.PerformClick()
                AssertShows(r.PictureBox1.Image, "$a1.emf")
            Next
        End Using
        Using f = ProgramFolder.Started()
            ' A fresh start, after the first form is disposed, still holds both headers.
            Assert.Equal({"Hall 7", "North wall"}, {Nagl4, Nagl6})
        End Using
    End Sub
End Class
