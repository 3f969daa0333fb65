Imports StandIn

' Every test runs in this one collection: the stand-in databases are made once, and no two tests write at once.
<CollectionDefinition("Database")>
Public Class DatabaseCollection
    Implements ICollectionFixture(Of StandInDatabase)
End Class

''' <summary>Makes the stand-in databases named in App.config anew, from the stand-in's schema.</summary>
Public Class StandInDatabase
    Public Sub New()
        SqlServer.CreateDatabase("Bank")
        SqlServer.CreateDatabase("Branch")
    End Sub
End Class
