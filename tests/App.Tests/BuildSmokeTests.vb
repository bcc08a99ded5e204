Public Class BuildSmokeTests
    <Fact>
    Public Sub VisualBasicLibraryLoads()
        Assert.NotNull(System.Reflection.Assembly.Load("GALRARIX.VB"))
    End Sub
End Class
