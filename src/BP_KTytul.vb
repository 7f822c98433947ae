''' <summary>
''' Lets the user edit two header texts held in BP_KMod, with captions picked by the chosen
''' language. Two buttons each blank one box, and the continue button copies both boxes back, saves
''' the configuration and closes the form.
''' </summary>
Public Class BP_KTytul
    Private Sub BP_Tytul_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim tTytuly() As String = {"Dalej", "Continue", "Дальше", "Tovább"}
        ' BP_KMod.Language indexes each caption array directly, so it must lie in 0 to 3 or the
        ' lookup throws.
        cmdDalej.Text = tTytuly(BP_KMod.Language)
        Dim tTytuly1() As String = {"Kasety - Seltanix", "Wall Trays - Seltanix", "Κасеты - Seltanix", "Kazetta Seltanix"}
        Me.Text = tTytuly1(BP_KMod.Language)
        Text1_0.Text = BP_KMod.Nagl4
        Text1_1.Text = BP_KMod.Nagl6

    End Sub

    Private Sub Command2_Click(sender As Object, e As EventArgs) Handles Command2.Click
        Text1_0.Text = ""
    End Sub

    Private Sub Command3_Click(sender As Object, e As EventArgs) Handles Command3.Click
        Text1_1.Text = ""
    End Sub

    Private Sub cmdDalej_Click_1(sender As Object, e As EventArgs) Handles cmdDalej.Click
        BP_KMod.Nagl4 = Text1_0.Text
        BP_KMod.Nagl6 = Text1_1.Text
        ' Saving comes after both fields are copied back, so the stored configuration holds the
        ' edited texts.
        BP_KMod.SaveConfig()
        Me.Hide()
        Me.Close()
    End Sub

End Class
