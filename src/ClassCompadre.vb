''' <summary>
''' Holds a pair of Short values as two read-write auto-properties, with no logic.
''' </summary>
Public Class ClassCompadre
    Public Property NoPartidoA As Short
    Public Property NoPartidoB As Short
End Class
