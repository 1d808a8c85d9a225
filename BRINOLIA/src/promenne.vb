''' <summary>
''' Holds four module-level strings readable and writable from anywhere in the program; each is
''' Nothing until some code assigns it.
''' </summary>
Public Module promenne

    Public pubHeslo As String
    Public pubHesloOK As String
    Public pubVlozitJmeno As String
    Public pubVlozitPodpis As String

End Module
