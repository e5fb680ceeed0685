Imports Xunit.Abstractions

<Assembly: TestCollectionOrderer("GarleNix.Tests.ExitLast", "GarleNix.Tests")>

''' <summary>Runs the Exit collection, which ends the program, after the Program collection that every other test class is in.</summary>
Public Class ExitLast
    Implements ITestCollectionOrderer
    Public Function OrderTestCollections(collections As IEnumerable(Of ITestCollection)) As IEnumerable(Of ITestCollection) Implements ITestCollectionOrderer.OrderTestCollections
        Return collections.OrderBy(Function(collection) collection.DisplayName = "Exit")
    End Function
End Class

''' <summary>
''' File > Exit closes every window and ends the program, with no error reaching its unhandled-error handler.
''' </summary>
<Collection("Exit")>
Public Class ExitTests

    <Fact>
    Public Sub FileExitClosesEveryWindowAndEndsTheProgram()
        Ready()
        TakeSaid()
        Assert.True(Quit())
        Assert.DoesNotContain("Error, please contact support", TakeSaid())
        Assert.Empty(Application.OpenForms)
    End Sub

End Class
