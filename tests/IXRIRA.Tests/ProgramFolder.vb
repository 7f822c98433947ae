' Under dotnet test, Application.StartupPath is the test host's folder, so the program's files are
' put there for the tests of the "Program" collection and removed, with what it wrote, after them.
' The collection also keeps the tests sequential, as they share the BP_KMod variables.
<CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of ProgramFolder)
End Class

Public Class ProgramFolder
    Implements IDisposable
    Shared ReadOnly Copied() As String = {"BPK.dat", "W98_prt.exe"}
    Shared ReadOnly Written() As String = {"BPK.cfg", "Pla.wyd", "Pla1.wyd", "W_KK.txt", "$a1.emf", "$a2.emf"}

    Public Shared Function Plik(ByVal Nazwa As String) As String
        Return IO.Path.Combine(Application.StartupPath, Nazwa)
    End Function

    Public Sub New()
        For Each f In Copied
            IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, f), Plik(f), True)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Copied.Concat(Written)
            IO.File.Delete(Plik(f))
        Next
    End Sub

    ' Answers each window of type T that shows while the returned timer runs, from inside the
    ' window's own message loop.
    Public Shared Function Answering(Of T As Form)(ByVal Act As Action(Of T)) As Timer
        Dim Zegar As New Timer With {.Interval = 50}
        AddHandler Zegar.Tick, Sub()
                                   For Each f In Application.OpenForms.OfType(Of T)().ToList()
                                       If f.Visible Then Act(f)
                                   Next
                               End Sub
        Zegar.Start()
        Return Zegar
    End Function

    ' The data form as the program starts it, with BPK.cfg as the test left it.
    Public Shared Function Started(Optional ByVal f As BP_KDane = Nothing) As BP_KDane
        If f Is Nothing Then f = New BP_KDane
        f.Show()
        Return f
    End Function
End Class
