' Base of the tests that need data: each test gets a new data.db and translation.db built by the
' program's own VerifyDatabase, in a folder of its own that is deleted afterwards.
Public MustInherit Class NewDatabase
    Implements IDisposable
    Protected ReadOnly msDir As String = IO.Path.Combine(IO.Path.GetTempPath(), "garneren-db-" & Guid.NewGuid.ToString("N"))

    Public Sub New()
        IO.Directory.CreateDirectory(msDir)
        db?.Close()
        dbTransaltion?.Close()
        gsDatabasePath = IO.Path.Combine(msDir, "data.db")
        gsTransaltionDatabasePath = IO.Path.Combine(msDir, "translation.db")
        Assert.True(VerifyDatabase())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        db?.Close()
        dbTransaltion?.Close()
        IO.Directory.Delete(msDir, True)
    End Sub
End Class
