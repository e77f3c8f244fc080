''' <summary>
''' Describes a swap between rounds. GalloA takes B's position and GalloB takes A's, and each keeps
''' the round it comes from.
''' </summary>
Public Class ClassReubicaciones
    ''' <summary>
    ''' Contendrá el Gallo que tomará la posición de B para cotejar.
    ''' </summary>
    ''' <returns></returns>
    Public Property GalloA As ClassGallo

    ''' <summary>
    ''' Contendrá el gallo que tomará la pociicón de A para cotejar.
    ''' </summary>
    ''' <returns></returns>
    Public Property GalloB As ClassGallo

    ''' <summary>
    ''' Contendrá la ronda a la que pertenece el gallo a.
    ''' </summary>
    ''' <returns></returns>
    Public Property RondaGalloA As Short

    ''' <summary>
    ''' Contendrá la ronda a la que pertenece el gallo b.
    ''' </summary>
    ''' <returns></returns>
    Public Property RondaGalloB As Short
End Class
