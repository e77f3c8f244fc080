''' <summary>
''' BorrarPeleas keeps a fight when Fijada or BloquearAlCotejarPeleas is set. Every other fight is
''' dropped each time the round is paired again.
''' </summary>
Public Class ClassPelea
    Public Property GalloA As New ClassGallo
    Public Property GalloB As New ClassGallo
    ''' <summary>
    ''' This is the plain absolute weight gap with no pound-ounce conversion. For example, 2.10 and
    ''' 2.05 give 0.05.
    ''' </summary>
    Public Property Diferencia As Decimal
    Public Property TotalPeleasValidas As Short

    ''' <summary>
    ''' Esta propiedad sirve para legar las peleas que son o no
    ''' fijada por el usuario.
    ''' </summary>
    ''' <returns></returns>
    Public Property Fijada As Boolean = False

    ''' <summary>
    ''' Esta propiedad dado el caso de cotejo por rondas, servirá para verificar si se deben borrar o no las peleas al  hacer otro cotejo.
    ''' </summary>
    ''' <returns></returns>
    Public Property BloquearAlCotejarPeleas As Boolean = False

    ''' <summary>
    ''' Esta contendrá la ronda en la que se debera cotejar en el cotejo por rondas, esta ronda puede ser cambiada por el usuario.
    ''' </summary>
    ''' <returns></returns>
    Public Property RondaEnQueSeDebeCotejar_CotejarPorRondas As Short
End Class
