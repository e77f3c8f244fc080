Imports System.Text.RegularExpressions

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' ClassDerby keeps its settings, Compadres and Rondas Shared: each test puts them back when it ends.
''' </summary>
Public MustInherit Class PruebaConDerby
    Implements IDisposable

    Private ReadOnly tolerancia_ As Decimal = ClassDerby.Tolerancia
    Private ReadOnly toleranciaMarcas_ As Short = ClassDerby.ToleranciaMarcas
    Private ReadOnly masa_ As ClassDerby.enuMasaParaPesaje = ClassDerby.MasaUsadaEnPesaje
    Private ReadOnly mismoGrupo_ As Boolean = ClassDerby.CotejarSoloEntreAnillosDelMismoGrupo
    Private ReadOnly repetir_ As Boolean = ClassDerby.PermitirRepetirCotejosEntrePartidos
    Private ReadOnly compadres_ As New List(Of ClassCompadre)(ClassDerby.Compadres)
    Private ReadOnly rondas_ As List(Of ClassRonda) = ClassDerby.Rondas

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        ClassDerby.Tolerancia = tolerancia_
        ClassDerby.ToleranciaMarcas = toleranciaMarcas_
        ClassDerby.MasaUsadaEnPesaje = masa_
        ClassDerby.CotejarSoloEntreAnillosDelMismoGrupo = mismoGrupo_
        ClassDerby.PermitirRepetirCotejosEntrePartidos = repetir_
        ClassDerby.Compadres = compadres_
        ClassDerby.Rondas = rondas_
    End Sub

    ''' <summary>The sample derby in four rounds, with the calls Form1's Cotejar Rondas makes before pairing.</summary>
    Protected Shared Function DerbyEnRondas() As ClassDerby
        Dim derby As New ClassDerby(ModuleLlenarDerbysDificiles.derby_, ModuleLlenarDerbysDificiles.derbyCompadres_, Form1.ConfiguracionDeRondas())
        derby.TotalRondas = derby.Partidos(0).Gallos.Count
        derby.DistribucionInicialDeGallos()
        Return derby
    End Function

    ''' <summary>
    ''' Reads the fights a box lists ("team | ring(weight) - ring(weight) |team : gap") and checks each one:
    ''' two teams that differ and are not allies, weights within the tolerance.
    ''' </summary>
    Protected Shared Function PeleasValidas(texto As String, tolerancia As Decimal) As List(Of Tuple(Of Short, Short))
        Dim peleas As New List(Of Tuple(Of Short, Short))
        Dim compadres = New ClassRonda()
        For Each linea In texto.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            Dim m = Regex.Match(linea, "^(\d+) \| \d+\(([\d.]+)\) - \d+\(([\d.]+)\) \|(\d+) : [\d.]+$")
            Assert.True(m.Success, linea)
            Dim a = Short.Parse(m.Groups(1).Value), b = Short.Parse(m.Groups(4).Value)
            Assert.NotEqual(a, b)
            Assert.False(compadres.SonCompadres(a, b), linea)
            Assert.InRange(Math.Abs(CDec(m.Groups(2).Value) - CDec(m.Groups(3).Value)), 0D, tolerancia)
            peleas.Add(Tuple.Create(Math.Min(a, b), Math.Max(a, b)))
        Next
        Return peleas
    End Function

    Protected Shared Function Anillo(itemDeLista As Object) As String
        Return itemDeLista.ToString().Split("|"c, ":"c)(1).Trim()
    End Function

    Protected Shared Function EstaEnPeleaFijada(anillo_ As String, ronda As ClassRonda) As Boolean
        Return ronda.Peleas.Any(Function(p) p.Fijada AndAlso (p.GalloA.Anillo = anillo_ Or p.GalloB.Anillo = anillo_))
    End Function
End Class
