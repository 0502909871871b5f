' The Cards tests run as one collection, with ClientConfig.xml beside the test host for all of them.
<CollectionDefinition("VelraVik")>
Public Class VelraVikCollection
    Implements ICollectionFixture(Of ClientConfigBeside)
End Class
