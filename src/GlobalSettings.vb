''' <summary>
''' Values shared across the program.
''' </summary>
Public Module GlobalSettings

    Public StartBrowserAt As Date

End Module
