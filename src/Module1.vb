''' <summary>
''' Opens WaDb.mdb beside the executable into cnDao for the form.
''' </summary>
Module Module1
    Public de As New DAO.DBEngine
    Public cnDao As DAO.Database
    Sub New()
        cnDao = de.OpenDatabase(Application.StartupPath & "\WaDb.mdb")
    End Sub
End Module
