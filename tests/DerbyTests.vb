''' <summary>
''' The sample derby, the relocation jobs through the calls Form1 makes, and the rules the pairing rests on.
''' </summary>
Public Class DerbyTests
    Inherits PruebaConDerby

    <Fact>
    Public Sub ElDerbyDeMuestraSeLeeCompleto()
        Dim derby = DerbyEnRondas()

        Assert.Equal(26, derby.Partidos.Count)
        Assert.All(derby.Partidos, Sub(p) Assert.Equal(4, p.Gallos.Count))
        Assert.Equal("Las marias I", derby.Partidos(0).Nombre)
        Dim gallo = derby.Partidos(0).Gallos(0)
        Assert.Equal({"203", "1"}, {gallo.Anillo, gallo.NoPartido.ToString()})
        Assert.Equal(2.34D, gallo.Peso)
        Assert.Equal(Guid.Empty, gallo.IdGrupo)
        Assert.Equal("861", derby.Partidos(24).Gallos(3).Anillo)
        Assert.Equal(2.455D, derby.Partidos(24).Gallos(3).Peso)
        Assert.True(New ClassRonda().SonCompadres(6, 7))
        Assert.True(New ClassRonda().SonCompadres(26, 27))
        Assert.All(ClassDerby.Rondas, Sub(r) Assert.Equal(26, r.Gallos.Select(Function(g) g.NoPartido).Distinct().Count()))
    End Sub

    <Fact>
    Public Sub ReubicarGalloPasaElGalloALaOtraRondaYSuCompaneroALaSuya()
        ' A tolerance of 0.05, narrower than the form's default of 0.08, leaves birds unmatched in
        ' round 1, so GallosNoCotejables(0) has an item to move.
        ClassDerby.Tolerancia = 0.05D
        Dim derby = DerbyEnRondas()
        derby.CotejarPorRondas()
        Dim antes = derby.TotalDePeleas()
        Dim gallo = ClassDerby.Rondas(0).GallosNoCotejables(0)
        ' The partner is the bird of the same team in round 2. Each round holds one bird per team,
        ' so Single finds exactly one.
        Dim companero = ClassDerby.Rondas(1).Gallos.Single(Function(g) g.NoPartido = gallo.NoPartido)

        ' Moving the bird from round 1 to round 2 is a swap: its teammate from round 2 takes its
        ' place in round 1. True means the swap was made.
        Assert.True(derby.ReubicarGallo(gallo, 1, 2))

        Assert.Contains(gallo, ClassDerby.Rondas(1).Gallos)
        Assert.Contains(companero, ClassDerby.Rondas(0).Gallos)
        Assert.DoesNotContain(gallo, ClassDerby.Rondas(0).Gallos)
        ' The swap is recorded once, with the teammate that went back to round 1 as GalloB.
        Dim cambio = Assert.Single(derby.ListaDeReubicaciones)
        Assert.Same(companero, cambio.GalloB)
        derby.CotejarPorRondas()
        ' Re-pairing after the swap must give more fights than the pairing before it.
        Assert.True(derby.TotalDePeleas() > antes)
    End Sub

    <Fact>
    Public Sub NoSeIntercambiaUnCompaneroPredeterminadoOBloqueado()
        Dim derby = DerbyEnRondas()
        Dim gallo = ClassDerby.Rondas(0).Gallos(0)
        Dim companero = ClassDerby.Rondas(1).Gallos.Single(Function(g) g.NoPartido = gallo.NoPartido)

        ' Fixing the teammate to round 2 keeps it from moving out, so the swap is refused.
        companero.RondaPredeterminaEnQueDebeCotejarse = 2
        Assert.False(derby.ReubicarGallo(gallo, 1, 2))
        ' The predetermined round is reset to 0, so the second refusal comes only from the
        ' blocking fight.
        companero.RondaPredeterminaEnQueDebeCotejarse = 0
        ' A blocking fight in round 2 that holds the teammate is enough to refuse the swap, even
        ' with GalloB left empty.
        ClassDerby.Rondas(1).Peleas.Add(New ClassPelea With {.GalloA = companero, .BloquearAlCotejarPeleas = True})
        Assert.False(derby.ReubicarGallo(gallo, 1, 2))

        ' A refused move changes nothing: both birds stay where they were and no relocation is
        ' recorded.
        Assert.Contains(gallo, ClassDerby.Rondas(0).Gallos)
        Assert.Contains(companero, ClassDerby.Rondas(1).Gallos)
        Assert.Empty(derby.ListaDeReubicaciones)
    End Sub

    Private Shared Function Gallo(partido As Short, anillo As String, peso As Decimal, Optional marca As Short = 0) As ClassGallo
        Return New ClassGallo With {.NoPartido = partido, .Anillo = anillo, .Peso = peso, .Marca = marca}
    End Function

    ''' <summary>Pairs the birds in a round of their own, as ClassDerby.Cotejar does, beside the rounds given.</summary>
    Private Shared Function Cotejar(gallos As ClassGallo(), ParamArray otrasRondas As ClassRonda()) As ClassRonda
        ' The shared rounds list is replaced by the given rounds plus this one, so the check
        ' against earlier rounds sees them. Dispose in the base class puts the list back.
        Dim ronda As New ClassRonda With {.NoRonda_ = 1, .Gallos = gallos.ToList()}
        ClassDerby.Rondas = otrasRondas.Concat({ronda}).ToList()
        ronda.Cotejar(True)
        Return ronda
    End Function

    <Fact>
    Public Sub NuncaSeCotejanMismoPartidoCompadresNiPartidosQueYaSeEnfrentaron()
        ' Only teams 1 and 2 are allies, so the next lines show both orders are rejected while 1
        ' against 3 is accepted.
        ClassDerby.Compadres = New List(Of ClassCompadre) From {New ClassCompadre With {.NoPartidoA = 1, .NoPartidoB = 2}}

        Assert.Empty(Cotejar({Gallo(3, "a", 2D), Gallo(3, "b", 2D)}).Peleas)
        Assert.Empty(Cotejar({Gallo(1, "a", 2D), Gallo(2, "b", 2.01D)}).Peleas)
        Assert.Empty(Cotejar({Gallo(2, "a", 2D), Gallo(1, "b", 2.01D)}).Peleas)
        Assert.Single(Cotejar({Gallo(1, "a", 2D), Gallo(3, "b", 2D)}).Peleas)

        Dim anterior As New ClassRonda With {.NoRonda_ = 2}
        ' The earlier round already has team 3 against team 4, so a new 4 against 3 is refused
        ' unless repeats are allowed.
        anterior.Peleas.Add(New ClassPelea With {.GalloA = Gallo(3, "x", 2D), .GalloB = Gallo(4, "y", 2D)})
        Assert.Empty(Cotejar({Gallo(4, "a", 2D), Gallo(3, "b", 2D)}, anterior).Peleas)
        ClassDerby.PermitirRepetirCotejosEntrePartidos = True
        Assert.Single(Cotejar({Gallo(4, "a", 2D), Gallo(3, "b", 2D)}, anterior).Peleas)

        ' A bird that already fights in the round gets no second, pinned fight.
        Dim ronda = Cotejar({Gallo(5, "a", 2D), Gallo(6, "b", 2D), Gallo(7, "c", 2D)})
        ' Three birds give one fight. FijarPeleaXGallo on a bird that is already fighting returns
        ' False and adds nothing.
        Assert.False(ronda.FijarPeleaXGallo(ronda.Peleas(0).GalloA))
        Assert.Single(ronda.Peleas)
    End Sub

    <Fact>
    Public Sub GruposYMarcasLimitanElCotejo()
        ClassDerby.CotejarSoloEntreAnillosDelMismoGrupo = True
        Dim otroGrupo = Gallo(2, "b", 2D)
        ' A new Guid puts this bird in a group other than Guid.Empty, which is the group Gallo
        ' leaves by default.
        otroGrupo.IdGrupo = Guid.NewGuid()
        Assert.Empty(Cotejar({Gallo(1, "a", 2D), otroGrupo}).Peleas)
        Assert.Single(Cotejar({Gallo(1, "a", 2D), Gallo(2, "b", 2D)}).Peleas)
        ClassDerby.CotejarSoloEntreAnillosDelMismoGrupo = False

        ClassDerby.ToleranciaMarcas = 2
        ' With a mark tolerance of 2, marks 3 and 6 differ by 3 and are rejected, while 3 and 5
        ' differ by 2 and pass. With 0, the mark check stops applying.
        Assert.Empty(Cotejar({Gallo(1, "a", 2D, 3), Gallo(2, "b", 2D, 6)}).Peleas)
        Assert.Single(Cotejar({Gallo(1, "a", 2D, 3), Gallo(2, "b", 2D, 5)}).Peleas)
        ClassDerby.ToleranciaMarcas = 0
        Assert.Single(Cotejar({Gallo(1, "a", 2D, 3), Gallo(2, "b", 2D, 6)}).Peleas)
    End Sub

    <Fact>
    Public Sub LaToleranciaIncluyeElLimiteYConvierteLibraOnza()
        Dim ronda As New ClassRonda()
        ClassDerby.Tolerancia = 0.05D
        ' The limit is inclusive: 2.15 minus 2.1 is exactly 0.05 and passes, and 2.151 is 0.051
        ' apart and fails.
        Assert.True(ronda.EstanDentroDeTolerancia(Gallo(1, "a", 2.1D), Gallo(2, "b", 2.15D)))
        Assert.False(ronda.EstanDentroDeTolerancia(Gallo(1, "a", 2.1D), Gallo(2, "b", 2.151D)))
        Assert.Single(Cotejar({Gallo(1, "a", 2.1D), Gallo(2, "b", 2.15D)}).Peleas)
        Assert.Empty(Cotejar({Gallo(1, "a", 2.1D), Gallo(2, "b", 2.16D)}).Peleas)

        ' 2.15 lb-oz is 1.3324265 kg; 2.1 is 14 oz lighter, 2.8 only 7 oz, and the tolerance 0.08 is 8 oz.
        Assert.Equal("1.3324265", LBOnzaEnKilogramos(2.15D))
        Assert.Equal("2.10", FormatoALBOnza(2.10D))
        ClassDerby.Tolerancia = 0.08D
        ClassDerby.MasaUsadaEnPesaje = ClassDerby.enuMasaParaPesaje.LibraOnza
        ' Read as plain decimals, these two results would be the other way round: 0.05 is inside
        ' 0.08, and 0.65 is far outside it.
        Assert.False(ronda.EstanDentroDeTolerancia(Gallo(1, "a", 2.15D), Gallo(2, "b", 2.1D)))
        Assert.True(ronda.EstanDentroDeTolerancia(Gallo(1, "a", 2.15D), Gallo(2, "b", 2.8D)))
    End Sub

    <Fact>
    Public Sub BorrarPeleasConservaLasFijadasYBloqueadas()
        Dim ronda As New ClassRonda()
        ronda.Peleas.AddRange({New ClassPelea, New ClassPelea With {.Fijada = True}, New ClassPelea With {.BloquearAlCotejarPeleas = True}})
        ' The derby is built first and the shared rounds are replaced afterwards, so BorrarPeleas
        ' sees only the hand-made round.
        Dim derby = DerbyEnRondas()
        ClassDerby.Rondas = New List(Of ClassRonda) From {ronda}

        derby.BorrarPeleas()

        Assert.Equal(2, ronda.Peleas.Count)
        ' Of the three fights, the plain one is dropped. The pinned one and the blocked one stay.
        Assert.DoesNotContain(ronda.Peleas, Function(p) Not p.Fijada And Not p.BloquearAlCotejarPeleas)
    End Sub
End Class
