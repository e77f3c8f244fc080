''' <summary>
''' Pairing tells birds apart by Anillo, and birds with the same NoPartido never meet. IdGrupo
''' defaults to Guid.Empty, so ungrouped birds share one group. Before weight, a round sorts its
''' birds by RondaPredeterminaEnQueDebeCotejarse from highest to lowest, so higher values are paired
''' first.
''' </summary>
Public Class ClassGallo
    ''' <summary>
    ''' Este será siempre la misma numeración del gallo cuando empiece la tabla.
    ''' </summary>
    ''' <returns></returns>
    Public Property NoGallo As Short
    ''' <summary>
    ''' Este número puede cambiar, porque los pesajes serán parciales. Dependiendo del no de partido que se está pesando.
    ''' </summary>
    ''' <returns></returns>
    Public Property Peso As Decimal
    ''' <summary>
    ''' Este atributo obtiene el no de registro del gallo para saber a que partido pertenece. Ya que el propio anillo puede ser modificado.
    ''' </summary>
    ''' <returns></returns>
    Public Property Anillo As String
    ''' <summary>
    ''' Se refiere al no del partido al que pertenece el gallo.
    ''' </summary>
    ''' <returns></returns>
    Public Property NoPartido As Short
    ''' <summary>
    ''' Esta propiedad servirá para saber en la pelea que posición toma cada gallo cuando es cotejado.
    ''' </summary>
    ''' <returns></returns>
    Public Property TotalPeleasValidas As Short
    ''' <summary>
    ''' Contendrá el Id del grupo para que el hecho de cotejar solo entre anillos del mismo grupo se considere el Id.
    ''' </summary>
    ''' <returns></returns>
    Public Property IdGrupo As Guid = Guid.Empty
    ''' <summary>
    ''' Es util en el ordenamiento ascendente o descendente o cuando existen marcas máximas de peso.
    ''' </summary>
    ''' <returns></returns>
    Public Property Marca As Short = 0
    ''' <summary>
    ''' Cuando el ordenamiento es cambio de marcas usa el atributo ronda.. este atributo contiene la predeterminación de la ronda en la que debe cotejarse
    ''' </summary>
    ''' <returns></returns>
    Public Property RondaPredeterminaEnQueDebeCotejarse As Short
End Class
