''' <summary>
''' Shows a warning or error dialog whose title, button captions and message are chosen from two
''' shared values: Language picks one of four languages (Polish, English, Russian, Hungarian), and
''' DL14Styl picks which of ten messages to show. The caller must set both before showing the form.
''' The Load handler fills in the texts, and the two buttons then record the user's choice in the
''' shared flag Kontynuacja before the form closes. Some messages let the user continue; others only
''' let the user go back.
''' </summary>
Public Class BPK_DL14

    Private Sub btnDalej_Click(sender As Object, e As EventArgs) Handles btnDalej.Click
        ' True tells the caller that the user accepted the warning and wants to go on. This button
        ' is visible only for DL14Styl 1, 2 and 8.
        Kontynuacja = True
        ' The form is hidden and then closed. Kontynuacja has already been set, so the caller can
        ' read the user's choice after the dialog returns.
        Me.Hide()
        Me.Close()
    End Sub

    Private Sub btnWroc_Click(sender As Object, e As EventArgs) Handles btnWroc.Click
        ' False is the only result possible for the blocking messages, because this is the only
        ' visible button for them.
        Kontynuacja = False
        Me.Hide()
        Me.Close()
    End Sub

    Private Sub BPK_DL14_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Language is 0 to 3, in the same order as the Napisy array below. Any other value leaves
        ' the designer's title and captions unchanged.
        Select Case Language
            Case 0
                Me.Text = "UWAGA!"
                Me.btnDalej.Text = "Dalej"
                Me.btnWroc.Text = "Wróć"
            Case 1
                Me.Text = "ATTENTION!"
                Me.btnDalej.Text = "Continue"
                Me.btnWroc.Text = "Back"
            Case 2
                Me.Text = "ВНИМАНИЕ!"
                Me.btnDalej.Text = "Дальше"
                Me.btnWroc.Text = "Вернисъ"
            Case 3
                Me.Text = "FIGYELEM!"
                Me.btnDalej.Text = "Tovább"
                Me.btnWroc.Text = "Vissza"
        End Select
        'Wczytywanie tekstów
        Dim Napisy(3) As String
        ' The message number decides three things: the text, the icon and whether the Continue
        ' button is visible. Warnings (1, 2 and 8) show icon 0 and keep Continue visible. Errors
        ' (3 to 7, 9 and 10) show icon 1 and hide Continue, so the user can only go back. Any
        ' other value leaves every element of Napisy as Nothing.
        Select Case DL14Styl
            ' For example, DL14Styl = 1 with Language = 1 shows the icon at index 0, a visible
            ' Continue button and "Tray length is over 14.0 m!".
            Case 1
                Me.btnDalej.Visible = True
                Me.PictureBox1.Image = imlIkony.Images(0)
                Napisy(0) = "Długośc kasety przekracza 14.0 m!"
                Napisy(1) = "Tray length is over 14.0 m!"
                Napisy(2) = "Длина касеты более 14.0 m!"
                Napisy(3) = "Kazetta hossza több mint 14.0 m!"
            Case 2
                Me.btnDalej.Visible = True
                Me.PictureBox1.Image = imlIkony.Images(0)
                Napisy(0) = "Roziętość przęsła < 3.0 m!"
                Napisy(1) = "Span length < 3.0 m!"
                Napisy(2) = "Длина пролёта < 3.0 m!"
                Napisy(3) = "Keretállások távolsága < 3.0 m!"
            Case 3
                Me.btnDalej.Visible = False
                Me.PictureBox1.Image = imlIkony.Images(1)
                Napisy(0) = "Roziętość przęsła poza zakresem programu!"
                Napisy(1) = "Span length is out of program scope!"
                Napisy(2) = "Длина пролёта вне объёма программы!"
                Napisy(3) = "Keretállás távolsága nem értelmezhető!"
            Case 4
                Me.btnDalej.Visible = False
                Me.PictureBox1.Image = imlIkony.Images(1)
                Napisy(0) = "Szerokość podparcia pośredniego poza zakresem programu!"
                Napisy(1) = "Width of intermediate support is out of program scope!"
                Napisy(2) = "Ширина промежуточной опоры вне объёма программы!"
                Napisy(3) = "Az alátámasztás szélessége nem értelmezhető!"
            Case 5
                Me.btnDalej.Visible = False
                Me.PictureBox1.Image = imlIkony.Images(1)
                Napisy(0) = "Nieprawidłowa wartość ssania!"
                Napisy(1) = "Incorrect value for sucction!"
                Napisy(2) = "Значение сосания неправильное!"
                Napisy(3) = "Helytelen szívás érték!"
            Case 6
                Me.btnDalej.Visible = False
                Me.PictureBox1.Image = imlIkony.Images(1)
                Napisy(0) = "Nieprawidłowa wartość parcia!"
                Napisy(1) = "Incorrect value for pression!"
                Napisy(2) = "Значение давления неправильное!"
                Napisy(3) = "Helytelen nyomás érték!"
            Case 7
                Me.btnDalej.Visible = False
                Me.PictureBox1.Image = imlIkony.Images(1)
                Napisy(0) = "Wartości obliczeniowe muszą być większe od charakterystycznych!"
                Napisy(1) = "Design load should be greater then serviceability load!"
                Napisy(2) = "Предельные значения должны быть больще эксплуатационных!"
                Napisy(3) = "Számítási érték, nagyobb kell legyen mint a jellemző!"
            Case 8
                Me.btnDalej.Visible = True
                Me.PictureBox1.Image = imlIkony.Images(0)
                Napisy(0) = "Szerokość podparcia pośredniego > 300 mm!"
                Napisy(1) = "Width of an intermediate support is > 300 mm!"
                Napisy(2) = "Ширина промежуточной опоры  > 300 mm!"
                Napisy(3) = "Ũközbenső alátámasztás mértéke > 300 mm!"
            Case 9
                Me.btnDalej.Visible = False
                Me.PictureBox1.Image = imlIkony.Images(1)
                Napisy(0) = "Max. rozstaw łaczników w wąskim pasie to 1000 mm!"
                Napisy(1) = "Max. connector spacing in a narrow flange is 1000 mm!"
                Napisy(2) = "Макс. шаг соединителей в узком поясе это 1000 mm!"
                Napisy(3) = "Csavarkép a keskeny sávban max 1000 mm!"
            Case 10
                Me.btnDalej.Visible = False
                Me.PictureBox1.Image = imlIkony.Images(1)
                Napisy(0) = "Wskaż gatunek stali!"
                Napisy(1) = "Indicate steel grade!"
                Napisy(2) = "Укажи сорт стали!"
                Napisy(3) = "Mutasd az acélminőséget!"
        End Select
        ' Language must be between 0 and 3 here, because it directly indexes the four-element
        ' message array. Index 0 holds Polish, 1 English, 2 Russian and 3 Hungarian.
        Label1.Text = Napisy(Language)
    End Sub
End Class
