<Collection("Program")>
Public Class DataFormTests
    <Fact>
    Sub StartReadsTheSavedDataInItsLanguage()
        Language = 1 : KodPrzes = 1 : SpanLength = 7250 : SupportWidth = 160 : Ugie = 1
        Nagl4 = "Hall A" : Nagl6 = "Wall 2" : Bkas = 500 : SelectedHeightNumber = 0
        StalW(1) = 1 : StalW(2) = 0 : StalW(3) = 0 : StalW(4) = 1
        qcharPS = 0.5 : DesignSuction = 0.8 : qcharNP = 0.65 : DesignPressure = 1
        ConnectorSpacing = 500 : Reduk0 = 1 : Redukmm = 12.5
        SaveConfig()
        Language = 0 : SpanLength = 0 : Nagl4 = ""
        Using f = ProgramFolder.Started()
            Assert.Equal("Span L [mm]", f.lblL.Text)
            Assert.Equal({1, 1, 1, 0}, {f.cboLanguage.SelectedIndex, f.cboScheme.SelectedIndex, f.cboUgie.SelectedIndex, f.cboHeight.SelectedIndex})
            Assert.Equal({"7250", "160", "500", "0.50", "0.80", "0.65", "1.00", "500", "12.5"},
                         {f.txtL.Text, f.txtB.Text, f.txtBkas.Text, f.txtQcharPS.Text, f.txtDesignSuction.Text, f.txtQcharNP.Text, f.txtDesignPressure.Text, f.txtS1.Text, f.txtRedukmm.Text})
            Assert.Equal({True, False, False, True, True}, {f.chkS250.Checked, f.chkS280.Checked, f.chkS320.Checked, f.chkS350.Checked, f.chkReduk.Checked})
            Assert.Equal("Hall A", Nagl4)
        End Using
    End Sub

    <Fact>
    Sub FirstStartWithoutConfigGivesAWorkingPolishDesign()
        IO.File.Delete(ProgramFolder.Plik("BPK.cfg"))
        Using f = ProgramFolder.Started()
            Assert.Equal("Oblicz", f.btnCalculate.Text)
            Assert.Equal({"90", "120"}, f.cboHeight.Items.Cast(Of String)())
            Assert.Equal({"0.75", "0.88", "1.00", "1.25"}, f.cboThickness.Items.Cast(Of String)())
            f.PobierzDane()
            Assert.True(f.Sprawdz())
            Assert.True(f.Oblicz())
        End Using
    End Sub

    <Fact>
    Sub LanguageChangeGivesThatLanguagesTextsAndIsSaved()
        IO.File.Delete(ProgramFolder.Plik("BPK.cfg"))
        Using f = ProgramFolder.Started()
            For Lang = 0 To 3
                f.cboLanguage.SelectedIndex = Lang
                For k = 1 To 18
                    Assert.False(String.IsNullOrEmpty(MessageTexts(k)), "text " & k & " of language " & Lang)
                Next
            Next
            f.cboLanguage.SelectedIndex = 1
            Assert.Equal("Results", MessageTexts(13))
            Assert.Equal("Calculate", f.btnCalculate.Text)
            Assert.Equal("Deflection limit L/200", f.cboUgie.Items(1))
        End Using
        Assert.StartsWith("1 ", IO.File.ReadAllLines(ProgramFolder.Plik("BPK.cfg"))(0))
    End Sub

    <Fact>
    Sub ParseSingleTakesCommaAndPointAndFlagsWhatIsNoNumber()
        Assert.Equal(2.5!, ParseSingle("2,5"))
        Assert.True(ParseSucceeded)
        Assert.Equal(2.5!, ParseSingle("2.5"))
        Assert.True(ParseSucceeded)
        Assert.Equal(0!, ParseSingle(""))
        Assert.False(ParseSucceeded)
        Assert.Equal(0!, ParseSingle("abc"))
        Assert.False(ParseSucceeded)
    End Sub

    <Fact>
    Sub EachFailedCheckShowsItsStyleAndOnlyContinueGoesOn()
        Dim Styles As New List(Of Integer)
        Dim Dalej As Boolean
        IO.File.Delete(ProgramFolder.Plik("BPK.cfg"))
        Using f = ProgramFolder.Started(),
              Zegar = ProgramFolder.Answering(Of BPK_DL14)(Sub(d)
                                                               Styles.Add(DL14Styl)
                                                               If Dalej Then d.btnDalej.PerformClick() Else d.btnWroc.PerformClick()
                                                           End Sub)
            ' From the first start's working data, one change makes the check of that style fail.
            Dim Check = Sub(Styl As Integer, Zmiana As Action)
                            f.WczytajConfig()
                            f.PokazDane()
                            Styles.Clear()
                            Zmiana()
                            f.PobierzDane()
                            Assert.False(f.Sprawdz(), "style " & Styl)
                            Assert.Equal({Styl}, Styles)
                        End Sub
            Check(3, Sub() f.txtL.Text = "abc")
            Check(3, Sub() f.txtL.Text = "0")
            Check(4, Sub()
                         f.cboScheme.SelectedIndex = 1
                         f.txtB.Text = ""
                     End Sub)
            Check(5, Sub() f.txtQcharPS.Text = "")
            Check(5, Sub() f.txtDesignSuction.Text = "-1")
            Check(6, Sub() f.txtQcharNP.Text = "x")
            Check(7, Sub() f.txtDesignPressure.Text = "0,5")
            Check(7, Sub() f.txtDesignSuction.Text = "0.5")
            Check(9, Sub() f.txtS1.Text = "1200")
            Check(10, Sub() f.chkS320.Checked = False)
            Check(2, Sub() f.txtL.Text = "2500")
            Check(8, Sub()
                         f.cboScheme.SelectedIndex = 1
                         f.txtB.Text = "400"
                     End Sub)
            Check(1, Sub() f.cboScheme.SelectedIndex = 2)
            ' A single span takes no support width; a warning goes on with Continue.
            f.WczytajConfig()
            f.PokazDane()
            f.txtB.Text = ""
            f.txtL.Text = "2500"
            Dalej = True
            Styles.Clear()
            f.PobierzDane()
            Assert.True(f.Sprawdz())
            Assert.Equal({2}, Styles)
        End Using
    End Sub
End Class
