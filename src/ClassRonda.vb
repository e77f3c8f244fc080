Public Class ClassRonda
    Public Property NoRonda_ As Short = 0
    Public Property Peleas As New List(Of ClassPelea)
    Public Property Gallos As New List(Of ClassGallo)

    Public Property EsOrdenamientoAscendente As Boolean = True

    ''' <summary>
    ''' Contendrá el total de gallos fijados en una ronda. Esto ayudará para saber
    ''' si se re-ordena o no una ronda. O cuando un gallo es reubicado en ella.
    ''' </summary>
    ''' <returns></returns>
    Public Property TotalDeGallosFijosEnLaRonda As Short = 0

    ''' <summary>
    ''' Se utilizará para verificar si se debe cotejar los gallos de esta ronda, dependiento del tipo de cotejo que está
    ''' selccioa. 
    ''' </summary>
    ''' <returns></returns>
    Public Property CotejarGallosDeEstaRonda As Boolean = True

    ''' <summary>
    ''' Servirá para almacenar temporalmente los gallos que no se lograron cotejar inicialmente.
    ''' </summary>
    Friend GallosNoCotejables As New List(Of ClassGallo)

    ''' <summary>
    ''' Order matters. Clearing the unmatched list lets earlier failures be tried again. Removing
    ''' free fights makes their birds available again. Sorting sets the greedy pick order before
    ''' pairing starts.
    ''' </summary>
    Friend Sub Cotejar(Ordenamiento_ As Boolean)
        EsOrdenamientoAscendente = Ordenamiento_

        GallosNoCotejables.Clear()

        BorrarPeleas()

        ReordenarGallos()

        CotejarGallos()
    End Sub

    ''' <summary>
    ''' Esta función permite Limpiar las peleas antes de hacer un cotejo.
    ''' </summary>
    Friend Sub BorrarPeleas()
        ' Only fights that are neither fixed nor locked are removed. The remaining fights keep
        ' their birds out of the new pairing.
        Peleas.RemoveAll(Function(pelea As ClassPelea)
                             Return Not pelea.Fijada AndAlso Not pelea.BloquearAlCotejarPeleas
                         End Function)
    End Sub

    ''' <summary>
    ''' Esta rutina reordena los gallos antes de ser cotejados
    ''' </summary>
    Private Sub ReordenarGallos()
        If EsOrdenamientoAscendente Then
            ' Birds with a higher predetermined round go first. Ties go lightest first here and
            ' heaviest first in the other branch. Gallos is replaced by the new sorted list.
            Gallos = (From item In Gallos Order By item.RondaPredeterminaEnQueDebeCotejarse Descending, item.Peso).ToList
        Else
            Gallos = (From item In Gallos Order By item.RondaPredeterminaEnQueDebeCotejarse Descending, item.Peso Descending).ToList
        End If

    End Sub

    Private Sub CotejarGallos()
        If Me.Gallos.Count > 0 Then
            ' CotejarGallo adds only to Peleas, not to Gallos, so this loop is not disturbed. A
            ' bird put in GallosNoCotejables is skipped by ObtenerGalloSinCotejar for the rest of
            ' this pass.
            For Each Gallo In Me.Gallos
                'si no está en peleas fijas y si No está como gallo que no fue cotejable.. Busca una pelea y la cotejará.
                If Not ClassDerby.EstaGalloEnPeleaBloqueada(Gallo) AndAlso Not EstaEnPeleas(Gallo) Then
                    If Not CotejarGallo(Gallo) Then
                        GallosNoCotejables.Add(Gallo)
                    End If
                End If
            Next
        End If
    End Sub

    Public Function ObtenerPeleasEnText() As String
        Dim Cadena As String = ""
        For Each Pelea In Peleas
            ' Example line: 3 | R12(2.10) - R40(2.05) |7 : 0.05. The gap is the raw weight
            ' difference, even in pound-ounce mode. A round with no fights gives an empty string.
            Cadena = $"{Cadena}{Pelea.GalloA.NoPartido} | {Pelea.GalloA.Anillo}({Pelea.GalloA.Peso}) - {Pelea.GalloB.Anillo}({Pelea.GalloB.Peso}) |{Pelea.GalloB.NoPartido} : {System.Math.Abs(Pelea.GalloA.Peso - Pelea.GalloB.Peso)}{vbNewLine}"
        Next

        Return Cadena

    End Function

    ''' <summary>
    ''' Greedy pairing: it takes the first eligible opponent in sorted order, then recurses on the
    ''' next unpaired bird, one call level per new fight. The result is True when this bird is
    ''' paired (or is Nothing or already paired) and False when it finds no opponent.
    ''' </summary>
    Public Function CotejarGallo(ByRef galloA_ As ClassGallo) As Boolean
        Dim PuedeCotejar_ As Boolean = False

        If Not IsNothing(galloA_) AndAlso Not EstaEnPeleas(galloA_) Then
            ' A ToleranciaMarcas of zero or less turns the mark check off. With a tolerance of 2,
            ' marks 3 and 5 may meet but 3 and 6 may not.
            For Each GalloB In Gallos
                'Compaara que el gallo a no esté en pelea y verifica que las tolerancias de peso se cumplan.
                If (Not ClassDerby.CotejarSoloEntreAnillosDelMismoGrupo Or galloA_.IdGrupo = GalloB.IdGrupo) AndAlso
                    (Math.Abs(galloA_.Marca - GalloB.Marca) <= ClassDerby.ToleranciaMarcas Or ClassDerby.ToleranciaMarcas <= 0) AndAlso
                    (galloA_.NoPartido <> GalloB.NoPartido) AndAlso
                    (galloA_.Anillo <> GalloB.Anillo) AndAlso
                    (Not EstaEnPeleas(GalloB)) AndAlso
                    (Not SonCompadres(galloA_.NoPartido, GalloB.NoPartido)) AndAlso
                    (EstanDentroDeTolerancia(galloA_, GalloB)) AndAlso
                    (Not YaSeEnfrentaronLosPartidos(galloA_, GalloB) Or ClassDerby.PermitirRepetirCotejosEntrePartidos = True) AndAlso
                    (ClassDerby.EstaGalloEnPeleaBloqueada(GalloB) = False) AndAlso
                    ClassDerby.EstaGalloEnPeleaBloqueada(galloA_) = False Then


                    If ClassDerby.CotejarSoloEntreAnillosDelMismoGrupo Then
                        If galloA_.IdGrupo = GalloB.IdGrupo Then PuedeCotejar_ = True Else PuedeCotejar_ = False
                    Else
                        PuedeCotejar_ = True
                    End If

                    If PuedeCotejar_ Then


                        Dim NuevaPelea As New ClassPelea With {
                                .GalloA = galloA_,
                                .GalloB = GalloB,
                                .Diferencia = Math.Abs(galloA_.Peso - GalloB.Peso)
                            }

                        Peleas.Add(NuevaPelea)

                        CotejarGallo(ObtenerGalloSinCotejar())
                        Return True

                    End If

                End If
            Next
        Else
            'Si no está con Nothing, significa que ya cotejó todos los gallos de la ronda que le corresponden.
            Return True
        End If

        Return False


    End Function

    ''' <summary>
    ''' Este metodo busca si el gallo tiene pelea, si no la tiene trata de buscarla. Devuelve (0) si no se pudo cotejar el gallo.
    ''' </summary>
    ''' <param name="galloA_"></param>
    ''' <returns></returns>
    Public Function FijarPeleaXGallo(ByRef galloA_ As ClassGallo) As Boolean

        ' galloA_ must not be Nothing. Unlike CotejarGallo, this skips the locked-fight check and
        ' pairs no further birds. The fight is marked Fijada so BorrarPeleas keeps it.
        Dim PuedeCotejar_ As Boolean = False
        If EstaEnPeleas(galloA_) Then Return False
        For Each GalloB In Gallos
            If (Not ClassDerby.CotejarSoloEntreAnillosDelMismoGrupo Or galloA_.IdGrupo = GalloB.IdGrupo) AndAlso
                    (Math.Abs(galloA_.Marca - GalloB.Marca) <= ClassDerby.ToleranciaMarcas Or ClassDerby.ToleranciaMarcas <= 0) AndAlso
                    (galloA_.NoPartido <> GalloB.NoPartido) AndAlso
                    (galloA_.Anillo <> GalloB.Anillo) AndAlso
                    (Not EstaEnPeleas(GalloB)) AndAlso
                    (Not SonCompadres(galloA_.NoPartido, GalloB.NoPartido)) AndAlso
                    (EstanDentroDeTolerancia(galloA_, GalloB)) AndAlso
                    (Not YaSeEnfrentaronLosPartidos(galloA_, GalloB) Or ClassDerby.PermitirRepetirCotejosEntrePartidos = True) Then

                If ClassDerby.CotejarSoloEntreAnillosDelMismoGrupo Then
                    If galloA_.IdGrupo = GalloB.IdGrupo Then PuedeCotejar_ = True
                Else
                    PuedeCotejar_ = True
                End If

                If PuedeCotejar_ Then

                    Dim NuevaPelea As New ClassPelea With {
                        .GalloA = galloA_,
                        .GalloB = GalloB,
                        .Diferencia = Math.Abs(galloA_.Peso - GalloB.Peso),
                        .Fijada = True
                    }

                    Peleas.Add(NuevaPelea)

                    Return True

                End If

            End If
        Next

        Return False


    End Function

    Public Function YaSeEnfrentaronLosPartidos(GalloA_ As ClassGallo, GalloB_ As ClassGallo) As Boolean
        ' Scans every round, this one included, in both A/B orders. Two teams that met anywhere,
        ' even earlier in this same pass, count as having met.
        For Each Ronda In ClassDerby.Rondas
            For Each Pelea In Ronda.Peleas
                If (Pelea.GalloA.NoPartido = GalloA_.NoPartido AndAlso Pelea.GalloB.NoPartido = GalloB_.NoPartido) Or
                    (Pelea.GalloB.NoPartido = GalloA_.NoPartido AndAlso Pelea.GalloA.NoPartido = GalloB_.NoPartido) Then
                    Return True
                End If
            Next
        Next

        Return False

    End Function


    Public Function ObtenerGalloSinCotejar() As ClassGallo
        Dim YaTieneGallo As Boolean = False
        For Each Gallo In Gallos
            For Each Pelea In Peleas
                If Pelea.GalloA.Anillo = Gallo.Anillo Or
                    Pelea.GalloB.Anillo = Gallo.Anillo Then
                    YaTieneGallo = True
                End If
            Next
            If YaTieneGallo = False AndAlso Not EstaEnGallosNoCotejables(Gallo) AndAlso Not EstaEnPeleas(Gallo) Then
                Return Gallo
            End If
            YaTieneGallo = False
        Next

        Return Nothing

    End Function

    Public Function EstaEnGallosNoCotejables(gallo_ As ClassGallo) As Boolean
        For Each Gallo In GallosNoCotejables
            If gallo_.Anillo = Gallo.Anillo Then Return True
        Next

        Return False
    End Function

    Public Function EstaEnPeleas(gallo_ As ClassGallo) As Boolean
        For Each item In Peleas
            ' Birds are matched by Anillo text, not by reference, so two birds sharing a ring
            ' count as one.
            If item.GalloA.Anillo = gallo_.Anillo Or item.GalloB.Anillo = gallo_.Anillo Then Return True
        Next

        Return False
    End Function


    Public Function SonCompadres(NoPartidoA_ As Short, NoPartidoB_ As Short) As Boolean
        For Each Compadre In ClassDerby.Compadres
            ' An allied pair matches in either order.
            If (Compadre.NoPartidoA = NoPartidoA_ AndAlso Compadre.NoPartidoB = NoPartidoB_) Or
             (Compadre.NoPartidoA = NoPartidoB_ AndAlso Compadre.NoPartidoB = NoPartidoA_) Then
                Return True
            End If
        Next

        Return False
    End Function

    Public Function EstanDentroDeTolerancia(GalloA_ As ClassGallo, GalloB_ As ClassGallo) As Boolean

        Dim DiferenciaEnPeso = Math.Abs(GalloA_.Peso - GalloB_.Peso)
        Dim ToleranciaA_ = ClassDerby.Tolerancia

        'Si la masa usada es libra Onza se redefinen las variables
        If ClassDerby.MasaUsadaEnPesaje = ClassDerby.enuMasaParaPesaje.LibraOnza Then
            ' Both weights and the tolerance go through LBOnzaEnKilogramos, so the comparison
            ' below uses one unit.
            DiferenciaEnPeso = obtenerDiferenciaEnLibraOnza(GalloA_.Peso, GalloB_.Peso)
            ToleranciaA_ = LBOnzaEnKilogramos(ClassDerby.Tolerancia)
        End If

        ' The limit is inclusive: a gap equal to the tolerance still pairs.
        If DiferenciaEnPeso <= ToleranciaA_ Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Obtiene la diferencia entre la libra onza.
    ''' </summary>
    ''' <param name="PesoA"></param>
    ''' <param name="PesoB"></param>
    ''' <returns></returns>
    Friend Function obtenerDiferenciaEnLibraOnza(PesoA As Decimal, PesoB As Decimal) As Decimal
        Return Math.Abs(LBOnzaEnKilogramos(PesoA) - LBOnzaEnKilogramos(PesoB))
    End Function

End Class
