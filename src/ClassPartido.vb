Public Class ClassPartido
    ''' <summary>
    ''' This must equal the NoPartido of its birds, because the team, ally and repeat-meeting checks
    ''' compare only these numbers.
    ''' </summary>
    Public Property NoPartido As Short
    Public Property Nombre As String
    Public Property Gallos As New List(Of ClassGallo)

    ''' <summary>
    ''' Esta propiedad servirá que validar si la pelea de una ronda es válida para pago. 
    ''' </summary>
    ''' <returns></returns>
    Public Property TotalPeleasValidas As Short = 0

    ''' <summary>
    '''  Esta propiedad ayudará a calcular si un partido tiene mas de 3 compadres para penalizar una ronda ganada.
    ''' </summary>
    ''' <returns></returns>
    Public Property TotalDeCompadres As Short = 0
End Class
