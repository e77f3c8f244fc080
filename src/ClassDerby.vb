''' <summary>
''' Builds a derby from a delimited text: teams (Partidos) with their birds, optional pairs of teams
''' (Compadres), and one round per bird slot. It then pairs birds inside each round and tries to
''' reach one fight per two birds. Birds go into the shared Rondas list, by preset round first and
''' then by weight. CotejarPorRondas and CotejarLibre pair each round and, where birds stay
''' unmatched, swap birds between rounds or pin fights, retrying up to a fixed number of attempts.
''' The attempt counter, the shared Rondas list and the swap log are shared by these methods, so
''' their call order matters.
''' </summary>
Public Class ClassDerby
    Public Sub New(derby_ As String, excepciones_ As String, Config_ As List(Of ClassConfiguracionDeRonda))
        ' The raw derby and exception texts are also stored in module-level fields, so other code
        ' reads the last derby built.
        ModuleLlenarDerbysDificiles.derby_ = derby_
        ModuleLlenarDerbysDificiles.derbyCompadres_ = excepciones_
        Dim partesDelPartido, encabezado As String()
        Dim p As ClassPartido
        ConfiguracionDeRondas = Config_
        ' Teams are separated by ChrW(165); in each team, ChrW(174) splits the header from the
        ' birds, and ChrW(126) splits the header into number and name.
        Dim partidosEnTexto = derby_.Split(ChrW(165))
        For Each item In partidosEnTexto
            p = New ClassPartido
            partesDelPartido = item.Split(ChrW(174))
            encabezado = partesDelPartido(0).Split(ChrW(126))
            p.NoPartido = encabezado(0)
            p.Nombre = encabezado(1)
            ' A team with an empty bird section is not added to Partidos.
            If partesDelPartido(1).Trim.Length > 0 Then
                Dim camposGallo As String()
                For Each gallo_ In partesDelPartido(1).Split(ChrW(9562))
                    camposGallo = gallo_.Split(ChrW(9580))
                    ' Bird fields by position: 0 number, 1 ring, 2 weight, 3 preset round (0 for
                    ' none), 4 group GUID, 5 mark.
                    p.Gallos.Add(New ClassGallo With {.Marca = camposGallo(5), .IdGrupo = Guid.Parse(camposGallo(4)), .NoGallo = camposGallo(0), .Anillo = camposGallo(1), .Peso = camposGallo(2), .NoPartido = p.NoPartido, .RondaPredeterminaEnQueDebeCotejarse = CShort(camposGallo(3))})
                    ' The same bird object is shared by the team's list and the derby-wide Gallos
                    ' list.
                    Gallos.Add(p.Gallos(p.Gallos.Count - 1))
                Next
                Partidos.Add(p)
            End If
        Next

        ' Must run after all teams are loaded, since it reads their bird counts.
        TotalRondas = ObtenerTotalDeRondas()

        ' Each exception pair is two team numbers joined by ChrW(198), with pairs separated by
        ' ChrW(174); both teams get their TotalDeCompadres raised by one.
        If Not derbyCompadres_.Trim = "" Then
            Dim par As String()
            Dim pares = derbyCompadres_.Split(ChrW(174))
            If pares.Count >= 1 Then
                For Each item In pares
                    par = item.Split(ChrW(198))
                    ' Compadres is shared, so pairs are appended to whatever earlier derbies left
                    ' there.
                    Compadres.Add(New ClassCompadre With {.NoPartidoA = CShort(par(0)), .NoPartidoB = CShort(par(1))})
                    For Each partido As ClassPartido In Partidos
                        If partido.NoPartido = par(0) Then
                            partido.TotalDeCompadres += 1
                        ElseIf partido.NoPartido = par(1) Then
                            partido.TotalDeCompadres += 1
                        End If
                    Next
                Next
            End If

        End If

        ' UltimaRondaCalificada_ is still 0 here, so these rounds are numbered from 1; only later
        ' CrearRondas calls use the offset computed below.
        CrearRondas()
        UltimaRondaCalificada_ = 0
        Dim noConfigRonda As Short = 0

        ' Counts leading configurations whose Cotejar is False; for example [False, False, True]
        ' gives 2.
        For Each configRonda In Config_
            noConfigRonda += 1
            If configRonda.Cotejar Then Exit For
            UltimaRondaCalificada_ = noConfigRonda
        Next
    End Sub

    Public Enum enuMasaParaPesaje
        Kilogramo
        Libra
        Onza
        LibraOnza
    End Enum
    Public Property Partidos As New List(Of ClassPartido)
    Public Shared Property Tolerancia As Decimal = 0.08D
    Public Shared Property ToleranciaMarcas As Short = 0
    Public Shared Property MasaUsadaEnPesaje As enuMasaParaPesaje = enuMasaParaPesaje.Kilogramo
    Public Property TotalRondas As Short = 4
    Public Shared Property CotejarSoloEntreAnillosDelMismoGrupo As Boolean = False
    Public Shared Property Compadres As New List(Of ClassCompadre)
    Public Property EsOrdenamientoAscendente As Boolean = True
    Public Property Gallos As New List(Of ClassGallo)
    Public Property ConfiguracionDeRondas As New List(Of ClassConfiguracionDeRonda)
    Public Shared Property PermitirRepetirCotejosEntrePartidos As Boolean = False
    ''' <summary>
    ''' Attempt counter shared by CotejarPorRondas and CotejarLibre; each resets it when it finishes
    ''' or restarts.
    ''' </summary>
    Private Intentos As Short = 0
    Private ReadOnly TotalIntentos As Short = 50
    Public UltimaRondaCalificada_ As Short = 0
    Public Class ClassConfiguracionDeRonda
        Public Enum EnuTipoDeCotejamiento
            Libre = 1
            PunterosVsUltimos = 2
        End Enum
        Public Enum EnuCondicionParaPasarASiguienteRonda
            TodosPasan = 1
            EntrePunteroYPunteroMenosN = 2
        End Enum
        Public Property TipoCotejamiento As EnuTipoDeCotejamiento = EnuTipoDeCotejamiento.Libre
        Public Property CondicionParaPasarASiguienteRonda As EnuCondicionParaPasarASiguienteRonda = EnuCondicionParaPasarASiguienteRonda.TodosPasan
        Public Property ValorNPara_PunterosMenosN As Short = 0
        Public Shared Property CotejarSoloEntreAnillosDelMismoGrupo As Boolean = False
        Public Property Cotejar As Boolean = True
    End Class
    ''' <summary>
    ''' Returns the largest bird count of any team; teams with 3, 4 and 2 birds give 4 rounds.
    ''' </summary>
    Public Function ObtenerTotalDeRondas() As Short
        Dim MaxGallos As Short = 0
        For Each p As ClassPartido In Partidos
            If MaxGallos < p.Gallos.Count Then
                MaxGallos = p.Gallos.Count
            End If
        Next
        ObtenerTotalDeRondas = MaxGallos
    End Function

    Friend Sub BorrarPeleas()

        For Each ronda As ClassRonda In Rondas
            ronda.BorrarPeleas()
        Next
    End Sub

    Public Sub CotejarPorRondas()
        TotalReubicaciones = 0
        ' _TotalPeleasAnterior holds the count after the latest attempt, and totalPeleasRN holds
        ' the best count seen so far.
        Dim _TotalPeleasAnterior As Short = -1
        Dim totalPeleasRN As Short = 0
        Dim bandera As Boolean = False
        Dim reiniciar As Boolean

        Do
            reiniciar = False
            Cotejar()
            Do
                If totalPeleasRN = TotalDePeleas() AndAlso bandera Then Exit Do

                Intentos += 1
                ListaDeReubicaciones.Clear()
                ReubicacionAutomatica()

                ' From the second attempt on, when pairing is incomplete and groups are not
                ' restricted, one unmatched bird is pinned into a fight.
                If TotalDePeleas() <> Gallos.Count / 2 AndAlso Intentos > 1 AndAlso Not CotejarSoloEntreAnillosDelMismoGrupo Then
                    FijarPeleasRondas()
                End If
                _TotalPeleasAnterior = TotalDePeleas()

                If totalPeleasRN < _TotalPeleasAnterior Then totalPeleasRN = _TotalPeleasAnterior

                ' At the last attempt, if the best count seen beats the current one by more than
                ' one, matching restarts once and, with bandera set, stops as soon as that best
                ' count is reached again.
                If Intentos = TotalIntentos - 1 AndAlso Not bandera AndAlso totalPeleasRN > _TotalPeleasAnterior + 1 Then
                    Intentos = 1
                    bandera = True
                    reiniciar = True
                    Exit Do
                End If

            Loop Until (bandera AndAlso totalPeleasRN = _TotalPeleasAnterior) _
            Or TotalDePeleas() = Gallos.Count / 2 _
            Or Intentos >= TotalIntentos - 1 _
            Or TotalDePeleas() = (Gallos.Count - (Partidos.Count Mod 2) * TotalRondas) / 2
        Loop While reiniciar
        ' Without this reset, a later call would start near the attempt limit.
        Intentos = 0

        ' One final swap pass is made when the loop ends with unmatched birds.
        If TotalDePeleas() <> Gallos.Count / 2 Then
            ListaDeReubicaciones.Clear()
            ReubicacionAutomatica()
        End If
    End Sub

    ''' <summary>
    ''' Only rounds with two or more unmatched birds are tried; the first bird pinned successfully
    ''' ends the whole call, so each call pins at most one fight.
    ''' </summary>
    Private Sub FijarPeleasRondas()
        For Each ronda As ClassRonda In Rondas
            If ronda.GallosNoCotejables.Count > 1 Then
                For Each Gallo_ As ClassGallo In ronda.GallosNoCotejables
                    If FijarPeleaXGallo(Gallo_, ronda.NoRonda_) Then
                        ' Removing from the list being enumerated is allowed here only because
                        ' Exit Sub follows at once.
                        ronda.GallosNoCotejables.Remove(Gallo_)
                        ronda.Cotejar(EsOrdenamientoAscendente)
                        Exit Sub
                    End If
                Next
                ' No bird could be pinned: the round is paired again, since each attempt cleared it.
                ronda.Cotejar(EsOrdenamientoAscendente)
            End If
        Next
    End Sub

    ''' <summary>
    ''' The target round's fights are cleared before the round-level pin is tried, and they stay
    ''' cleared if it fails.
    ''' </summary>
    Friend Function FijarPeleaXGallo(Gallo_ As ClassGallo, NoRonda_ As Short) As Boolean
        For Each ronda As ClassRonda In Rondas
            If ronda.NoRonda_ = NoRonda_ Then
                ronda.BorrarPeleas()
                If ronda.FijarPeleaXGallo(Gallo_) Then Return True
            End If
        Next
        Return False
    End Function

    Public Function HayGallosSinCotejar() As Boolean
        For Each Ronda As ClassRonda In Rondas
            If Ronda.GallosNoCotejables.Count > 0 Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Swap log for the current attempt, cleared before each ReubicacionAutomatica pass so the same
    ''' swap is not tried twice in one pass.
    ''' </summary>
    Public Property ListaDeReubicaciones As New List(Of ClassReubicaciones)

    ''' <summary>
    ''' Total of swaps made during one CotejarPorRondas run; ReubicacionAutomatica stops swapping
    ''' once it passes 15 times the bird count, for example 600 for 40 birds.
    ''' </summary>
    Friend TotalReubicaciones As Short = 0

    ''' <summary>
    ''' Tries, for each unmatched bird, every other round as a destination; after the first
    ''' successful swap all rounds are paired again and the method calls itself. The loops are left
    ''' at once because the collections have changed.
    ''' </summary>
    Friend Sub ReubicacionAutomatica()
        If TotalDePeleas() = Gallos.Count / 2 Then Exit Sub
        For Each ronda As ClassRonda In Rondas
            For Each gallo_ In ronda.GallosNoCotejables
                For Each Ronda_ As ClassRonda In Rondas
                    If Not EstaEnPeleaFijada(gallo_, Ronda_.NoRonda_) AndAlso
                       Not (ronda.NoRonda_ = Ronda_.NoRonda_) AndAlso
                       Not ReubicacionYaRealizada(gallo_, ronda.NoRonda_, Ronda_.NoRonda_) AndAlso
                       Not EstaGalloEnPeleaBloqueada(gallo_) AndAlso
                       TotalReubicaciones <= Gallos.Count * 15 Then
                        If ReubicarGallo(gallo_, ronda.NoRonda_, Ronda_.NoRonda_) Then
                            TotalReubicaciones += 1
                            Cotejar()
                            ReubicacionAutomatica()
                            Exit Sub
                        End If
                    End If
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Matches by ring, in any round.
    ''' </summary>
    Public Shared Function EstaGalloEnPeleaBloqueada(Gallo_ As ClassGallo) As Boolean
        For Each ronda As ClassRonda In Rondas
            For Each pelea As ClassPelea In ronda.Peleas
                If pelea.BloquearAlCotejarPeleas AndAlso (pelea.GalloA.Anillo = Gallo_.Anillo Or pelea.GalloB.Anillo = Gallo_.Anillo) Then
                    Return True
                End If
            Next
        Next
        Return False
    End Function

    ''' <summary>
    ''' True when the team's bird in that round has any preset round, not only this round.
    ''' </summary>
    Public Function EstaElGalloPredeterminadoParaLaRonda(NoRonda_ As Short, NoPartido_ As Short) As Boolean
        For Each ronda As ClassRonda In Rondas
            If ronda.NoRonda_ = NoRonda_ Then
                For Each gallo_ As ClassGallo In ronda.Gallos
                    If gallo_.NoPartido = NoPartido_ AndAlso gallo_.RondaPredeterminaEnQueDebeCotejarse > 0 Then
                        Return True
                    End If
                Next
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Matches by team number, so any bird of the team in a fixed fight of the destination round
    ''' blocks moving there.
    ''' </summary>
    Public Function EstaEnPeleaFijada(GalloA_ As ClassGallo, RondaDestino_ As Short) As Boolean
        For Each ronda As ClassRonda In Rondas
            For Each pelea As ClassPelea In ronda.Peleas
                If ronda.NoRonda_ = RondaDestino_ AndAlso pelea.Fijada AndAlso (pelea.GalloA.NoPartido = GalloA_.NoPartido Or pelea.GalloB.NoPartido = GalloA_.NoPartido) Then
                    Return True
                End If
            Next
        Next
        Return False
    End Function

    Friend Sub Cotejar()
        EstablecerCantidadDeGallosFijosEnRondas()
        ' Rounds with the most preset birds are paired first. Only rounds with fewer fights than
        ' half the team count are cleared and paired again; with 6 teams, a round holding 3 fights
        ' is kept.
        For Each ronda In Rondas.OrderByDescending(Function(item) item.TotalDeGallosFijosEnLaRonda)
            If ronda.Peleas.Count < Partidos.Count / 2 Then
                ronda.BorrarPeleas()
                ' Configurations are indexed by round number minus one, so the list must reach the
                ' highest round number.
                ronda.CotejarGallosDeEstaRonda = ConfiguracionDeRondas.Item(ronda.NoRonda_ - 1).Cotejar
                ronda.Cotejar(EsOrdenamientoAscendente)
            End If
        Next
    End Sub

    Private Sub EstablecerCantidadDeGallosFijosEnRondas()
        For Each ronda In Rondas
            ronda.TotalDeGallosFijosEnLaRonda = 0
            For Each Gallo As ClassGallo In ronda.Gallos
                If Gallo.RondaPredeterminaEnQueDebeCotejarse > 0 Then
                    ronda.TotalDeGallosFijosEnLaRonda += 1
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Swaps GalloA with its team-mate in the destination round, then deletes every fight of each
    ''' moved bird. If the destination has no team-mate, or only ones outside GalloA's group, GalloA
    ''' moves alone and True is still returned.
    ''' </summary>
    Friend Function ReubicarGallo(GalloA_ As ClassGallo, NoRondaActual_ As Short, NoRondaDestino_ As Short) As Boolean
        For Each ronda As ClassRonda In Rondas
            If ronda.NoRonda_ = NoRondaDestino_ Then
                For Each GalloB_ As ClassGallo In ronda.Gallos
                    If GalloB_.NoPartido = GalloA_.NoPartido Then
                        If (CotejarSoloEntreAnillosDelMismoGrupo AndAlso GalloB_.IdGrupo = GalloA_.IdGrupo) Or Not CotejarSoloEntreAnillosDelMismoGrupo Then
                            ' The team-mate may come back only if it has no preset round (0) or its
                            ' preset round is the round being left; otherwise the swap is refused.
                            If Not EstaGalloEnPeleaBloqueada(GalloB_) AndAlso (GalloB_.RondaPredeterminaEnQueDebeCotejarse = 0 Or GalloB_.RondaPredeterminaEnQueDebeCotejarse = NoRondaActual_) Then
                                ' Rondas is indexed by round number minus one, which relies on
                                ' rounds being numbered from 1 in list order.
                                Rondas(NoRondaActual_ - 1).Gallos.Add(GalloB_)
                                ronda.Gallos.Remove(GalloB_)
                                BorrarPeleasXGallo(GalloB_.Anillo)
                                ListaDeReubicaciones.Add(New ClassReubicaciones With {.GalloA = GalloA_, .GalloB = GalloB_, .RondaGalloA = NoRondaActual_, .RondaGalloB = NoRondaDestino_})
                                Exit For
                            Else
                                Return False
                            End If
                        End If
                    End If
                Next
                ronda.Gallos.Add(GalloA_)
                Rondas(NoRondaActual_ - 1).Gallos.Remove(GalloA_)
                BorrarPeleasXGallo(GalloA_.Anillo)
                Exit For
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' After each removal the scan restarts, because removing from a list inside its own For Each
    ''' breaks the enumeration; it ends when a full pass removes nothing.
    ''' </summary>
    Private Sub BorrarPeleasXGallo(Anillo_ As String)
        Dim borrada As Boolean
        Do
            borrada = False
            For Each ronda As ClassRonda In Rondas
                For Each pelea As ClassPelea In ronda.Peleas
                    If pelea.GalloA.Anillo = Anillo_ Or pelea.GalloB.Anillo = Anillo_ Then
                        ronda.Peleas.Remove(pelea)
                        borrada = True
                        Exit For
                    End If
                Next
                If borrada Then Exit For
            Next
        Loop While borrada
    End Sub

    ''' <summary>
    ''' Returns the first bird of the team in that round, or Nothing.
    ''' </summary>
    Public Function ObtenerGalloDeXRondaXPartido(NoRonda As Short, NoPartido_ As Short) As ClassGallo
        For Each ronda As ClassRonda In Rondas
            If ronda.NoRonda_ = NoRonda Then
                For Each Gallo_ As ClassGallo In ronda.Gallos
                    If Gallo_.NoPartido = NoPartido_ Then
                        Return Gallo_
                    End If
                Next
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' True when the destination round has no bird of that team, so no swap is attempted. Otherwise
    ''' it looks for the same pair already logged in either direction.
    ''' </summary>
    Public Function ReubicacionYaRealizada(GalloA_ As ClassGallo, NoRondaActual_ As Short, NoRondaDestino_ As Short) As Boolean
        Dim G As ClassGallo = ObtenerGalloDeXRondaXPartido(NoRondaDestino_, GalloA_.NoPartido)

        If Not IsNothing(G) Then
            For Each r_ As ClassReubicaciones In ListaDeReubicaciones
                If (r_.GalloA.Anillo = GalloA_.Anillo AndAlso
                    r_.GalloB.Anillo = G.Anillo AndAlso
                    r_.RondaGalloA = NoRondaActual_ AndAlso
                    r_.RondaGalloB = NoRondaDestino_) Or
                        (r_.GalloB.Anillo = GalloA_.Anillo AndAlso
                    r_.GalloA.Anillo = G.Anillo AndAlso
                    r_.RondaGalloB = NoRondaActual_ AndAlso
                    r_.RondaGalloA = NoRondaDestino_) Then
                    Return True
                End If
            Next
        Else
            Return True
        End If

        Return False
    End Function

    Public Function TotalDePeleas() As Short
        Dim tp As Short = 0
        For Each ronda As ClassRonda In Rondas
            For Each pelea As ClassPelea In ronda.Peleas
                tp += 1
            Next
        Next
        TotalDePeleas = tp
    End Function

    ''' <summary>
    ''' Replaces the shared list with empty rounds numbered from offset + 1; an offset of 2 with 4
    ''' rounds gives rounds 3 to 6.
    ''' </summary>
    Public Sub CrearRondas()
        Rondas = New List(Of ClassRonda)
        For i As Short = 1 To TotalRondas
            Rondas.Add(New ClassRonda With {.NoRonda_ = i + UltimaRondaCalificada_})
        Next
    End Sub

    Public Shared Rondas As New List(Of ClassRonda)

    ''' <summary>
    ''' The query is lazy, so the locked-fight filter and weight sort run again each time it is
    ''' enumerated. Preset birds go in first, then the rest are placed lightest first.
    ''' </summary>
    Public Sub DistribucionInicialDeGallos()
        Dim gallos_ = (From G In Gallos
                       Where Not EstaGalloEnPeleaBloqueada(G)
                       Order By G.Peso)
        If TotalRondas > 1 Then
            DistribuirGallosEnRondas(gallos_)
            For Each gallo_ In gallos_
                AgregadoARonda(gallo_)
            Next
        Else
            If Rondas.Count > 0 Then
                Rondas.Item(0).Gallos.AddRange(gallos_.ToList)
            End If
        End If
    End Sub

    Private Sub DistribuirGallosEnRondas(ByRef gallos_ As IOrderedEnumerable(Of ClassGallo))
        For Each Ronda As ClassRonda In Rondas
            For Each gallo_ In gallos_
                If gallo_.RondaPredeterminaEnQueDebeCotejarse = Ronda.NoRonda_ Then Ronda.Gallos.Add(gallo_)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Matches by ring.
    ''' </summary>
    Public Function ExisteGalloEnAlgunaRonda(gallo_ As ClassGallo) As Boolean
        For Each Ronda As ClassRonda In Rondas
            For Each G As ClassGallo In Ronda.Gallos
                If gallo_.Anillo = G.Anillo Then Return True
            Next
        Next
        Return False
    End Function

    ''' <summary>
    ''' Puts the bird into the first round in list order that holds no bird of its team, unless the
    ''' bird is already in a round. Two birds of one team, a then b by weight, land in rounds 1 and
    ''' 2.
    ''' </summary>
    Public Function AgregadoARonda(gallo_ As ClassGallo) As Boolean
        Dim AgregadoAlgunaVez As Boolean = False

        For Each ronda As ClassRonda In Rondas
            For Each G_ As ClassGallo In ronda.Gallos
                If G_.NoPartido = gallo_.NoPartido Then
                    AgregadoAlgunaVez = True
                    Exit For
                End If
            Next
            If Not AgregadoAlgunaVez Then
                If Not ExisteGalloEnAlgunaRonda(gallo_) Then
                    ronda.Gallos.Add(gallo_)
                    Return True
                End If
            Else
                AgregadoAlgunaVez = False
            End If
        Next
        Return False
    End Function

    Public CambioOrdenamiento_ As Boolean = False

    ''' <summary>
    ''' Pins random fights until pairing is complete or attempts pass TotalIntentos. If that fails,
    ''' it reverses the sort order once, rebuilds and redistributes the rounds, and starts again.
    ''' </summary>
    Public Sub CotejarLibre()
        For Each item As ClassRonda In Rondas
            item.Cotejar(EsOrdenamientoAscendente)
        Next
        Do While TotalDePeleas() <> Gallos.Count / 2 AndAlso Intentos <= TotalIntentos
            Intentos += 1
            FijarPeleas()
        Loop
        ' CambioOrdenamiento_ allows the order to be reversed only once per derby, which bounds
        ' this recursion.
        If TotalDePeleas() <> Gallos.Count / 2 AndAlso Intentos >= TotalIntentos AndAlso Not CambioOrdenamiento_ Then
            CambioOrdenamiento_ = True
            EsOrdenamientoAscendente = Not EsOrdenamientoAscendente
            Intentos = 0
            CrearRondas()
            DistribucionInicialDeGallos()
            CotejarLibre()
        End If
    End Sub

    ''' <summary>
    ''' Clears all fights, pins one randomly chosen unmatched bird in the first round that has any,
    ''' and then pairs everything again through CotejarLibre.
    ''' </summary>
    Private Sub FijarPeleas()
        BorrarPeleas()
        Dim ri As Integer = 0
        Dim noGallo As Short = 0
        For Each ronda As ClassRonda In Rondas
            ' Picks a position from 1 to Count; with 3 unmatched birds and Rnd 0.7, Int(2.1 + 1)
            ' gives the third bird.
            ri = CInt(Int((ronda.GallosNoCotejables.Count * Rnd()) + 1))
            noGallo = 0
            For Each gallo_ As ClassGallo In ronda.GallosNoCotejables
                noGallo += 1
                If noGallo = ri Then
                    FijarPeleaXGallo(gallo_, ronda.NoRonda_)
                    CotejarLibre()
                    Exit Sub
                End If
            Next
        Next
    End Sub
End Class
