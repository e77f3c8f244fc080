''' <summary>
''' A Windows form that drives a cockfight-matching derby built from two preloaded lists of entries
''' and shows its result. The Cotejar button rebuilds the derby, spreads the birds over one round
''' per bird in each entry, matches each round and then fills the four text boxes with the fights
''' and the four list boxes with the birds left unmatched. The relocate and fix buttons act on the
''' bird selected in a round's list box and then rematch and redraw. The free-matching buttons reuse
''' the current derby with a single round. The shown rounds are read through the type,
''' ClassDerby.Rondas, and tolerance through ClassDerby.Tolerancia, so both are shared by every
''' ClassDerby instance rather than held by the Derby field.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Built once when the form is created; the Cotejar button replaces it with a fresh instance,
    ''' so earlier relocations and fixed fights are dropped there.
    ''' </summary>
    Dim Derby As New ClassDerby(ModuleLlenarDerbysDificiles.derby_, ModuleLlenarDerbysDificiles.derbyCompadres_, ConfiguracionDeRondas())

    ''' <summary>
    ''' One configuration, with the class's defaults, for each of the window's four rounds.
    ''' </summary>
    Friend Shared Function ConfiguracionDeRondas() As List(Of ClassDerby.ClassConfiguracionDeRonda)
        ' Range(1, 4) yields four items, so the list always holds four configurations, one per
        ' text box and list box on the form.
        Return Enumerable.Range(1, 4).Select(Function(i) New ClassDerby.ClassConfiguracionDeRonda).ToList()
    End Function

    'boton cotejar
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Derby = New ClassDerby(ModuleLlenarDerbysDificiles.derby_, ModuleLlenarDerbysDificiles.derbyCompadres_, ConfiguracionDeRondas())
        ' Assumes at least one entry; for example, an entry holding 4 birds gives 4 rounds, one
        ' fight per bird.
        Derby.TotalRondas = Derby.Partidos(0).Gallos.Count 'Los partidos no son fijos por lo que deben ser las mismas rondas que peleas por persona en este caso 4
        ' Birds must be distributed over the rounds before matching, since matching works per
        ' round on that distribution.
        Derby.DistribucionInicialDeGallos()
        Derby.CotejarPorRondas()
        MostrarGallosSinCotejar()
        MostrarPeleasEnRondas()
    End Sub

    Private Sub MostrarPeleasEnRondas()
        ' Every box is cleared first so a round that is missing from the list, or numbered outside
        ' 1 to 4, leaves its box empty instead of stale.
        TextBoxRonda1.Text = ""
        TextBoxRonda2.Text = ""
        TextBoxRonda3.Text = ""
        TextBoxRonda4.Text = ""

        For Each ronda_ As ClassRonda In ClassDerby.Rondas
            Select Case ronda_.NoRonda_
                Case 1
                    TextBoxRonda1.Text = ronda_.ObtenerPeleasEnText()
                Case 2
                    TextBoxRonda2.Text = ronda_.ObtenerPeleasEnText()
                Case 3
                    TextBoxRonda3.Text = ronda_.ObtenerPeleasEnText()
                Case 4
                    TextBoxRonda4.Text = ronda_.ObtenerPeleasEnText()
            End Select

        Next
    End Sub

    ''' <summary>
    ''' Only round 1 is shown because free matching runs with a single round.
    ''' </summary>
    Private Sub MostrarGallosSinCotejarLibre()
        ListBoxLibre.Items.Clear()
        For Each ronda_ As ClassRonda In ClassDerby.Rondas
            For Each gallo In ronda_.GallosNoCotejables
                Select Case ronda_.NoRonda_
                    Case 1
                        ListBoxLibre.Items.Add(String.Format("{0} | {1} : {2}", gallo.NoPartido, gallo.Anillo, gallo.Peso))

                End Select
            Next
        Next
    End Sub

    ''' <summary>
    ''' Each list box is filled in the same order as its round's GallosNoCotejables, which lets the
    ''' relocate and fix handlers turn a SelectedIndex straight into an index into that list.
    ''' </summary>
    Private Sub MostrarGallosSinCotejar()
        ListBox1.Items.Clear()
        ListBox2.Items.Clear()
        ListBox3.Items.Clear()
        ListBox4.Items.Clear()
        For Each ronda_ As ClassRonda In ClassDerby.Rondas
            For Each gallo In ronda_.GallosNoCotejables
                Select Case ronda_.NoRonda_
                    Case 1
                        ListBox1.Items.Add(String.Format("{0} | {1} : {2}", gallo.NoPartido, gallo.Anillo, gallo.Peso))
                    Case 2
                        ListBox2.Items.Add(String.Format("{0} | {1} : {2}", gallo.NoPartido, gallo.Anillo, gallo.Peso))
                    Case 3
                        ListBox3.Items.Add(String.Format("{0} | {1} : {2}", gallo.NoPartido, gallo.Anillo, gallo.Peso))
                    Case 4
                        ListBox4.Items.Add(String.Format("{0} | {1} : {2}", gallo.NoPartido, gallo.Anillo, gallo.Peso))

                End Select
            Next
        Next

    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Setting Value raises ValueChanged, which writes the same number back to the shared
        ' tolerance.
        NumericUpDownTolerancia.Value = ClassDerby.Tolerancia
    End Sub

    Private Sub NumericUpDownTolerancia_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDownTolerancia.ValueChanged
        ' Tolerancia is shared, so the change reaches every derby and shows up on the next
        ' matching run.
        ClassDerby.Tolerancia = NumericUpDownTolerancia.Value
    End Sub

    Private Sub ButtonReubicarR1_Click(sender As Object, e As EventArgs) Handles ButtonReubicarR1.Click
        If ListBox1.SelectedIndex > -1 Then
            Using formSeleccionarRonda_ As New FormSeleccionarRonda()
                If formSeleccionarRonda_.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
                ' ListBox1 maps to Rondas(0); if the dialog is cancelled, Exit Sub still disposes
                ' the dialog through Using and nothing is rematched.
                Derby.ReubicarGallo(Derby.Rondas(0).GallosNoCotejables(ListBox1.SelectedIndex), 1, formSeleccionarRonda_.NumericUpDownRonda.Value)
            End Using

            ' Rounds are rematched after the move so the fights and the unmatched lists reflect
            ' the bird's new round.
            Derby.CotejarPorRondas()
            MostrarPeleasYNoCotejados()
        End If
    End Sub

    Private Sub ButtonReubicarR2_Click(sender As Object, e As EventArgs) Handles ButtonReubicarR2.Click
        If ListBox2.SelectedIndex > -1 Then
            Using formSeleccionarRonda_ As New FormSeleccionarRonda()
                If formSeleccionarRonda_.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
                Derby.ReubicarGallo(Derby.Rondas(1).GallosNoCotejables(ListBox2.SelectedIndex), 2, formSeleccionarRonda_.NumericUpDownRonda.Value)
            End Using

            Derby.CotejarPorRondas()
            MostrarPeleasYNoCotejados()
        End If
    End Sub

    Private Sub ButtonReubicarR3_Click(sender As Object, e As EventArgs) Handles ButtonReubicarR3.Click
        If ListBox3.SelectedIndex > -1 Then
            Using formSeleccionarRonda_ As New FormSeleccionarRonda()
                If formSeleccionarRonda_.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
                Derby.ReubicarGallo(Derby.Rondas(2).GallosNoCotejables(ListBox3.SelectedIndex), 3, formSeleccionarRonda_.NumericUpDownRonda.Value)
            End Using

            Derby.CotejarPorRondas()
            MostrarPeleasYNoCotejados()
        End If
    End Sub

    Private Sub ButtonReubicarR4_Click(sender As Object, e As EventArgs) Handles ButtonReubicarR4.Click
        If ListBox4.SelectedIndex > -1 Then
            Using formSeleccionarRonda_ As New FormSeleccionarRonda()
                If formSeleccionarRonda_.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
                Derby.ReubicarGallo(Derby.Rondas(3).GallosNoCotejables(ListBox4.SelectedIndex), 4, formSeleccionarRonda_.NumericUpDownRonda.Value)
            End Using

            Derby.CotejarPorRondas()
            MostrarPeleasYNoCotejados()
        End If
    End Sub

    Private Sub ButtonReubicacionAutomatica_Click(sender As Object, e As EventArgs) Handles ButtonReubicacionAutomatica.Click
        ReubicacionAutomatica()
    End Sub

    Private Sub ReubicacionAutomatica()
        ' The relocation list and counter are reset so they describe only this automatic run.
        Derby.ListaDeReubicaciones.Clear()
        Derby.TotalReubicaciones = 0
        Derby.ReubicacionAutomatica()
        MostrarGallosSinCotejar()
        MostrarPeleasEnRondas()
    End Sub

    Private Sub ButtonCotejarLibre_Click(sender As Object, e As EventArgs) Handles ButtonCotejarLibre.Click
        ' Works on the current derby without rebuilding it, collapsing it to one round with
        ' ascending order before redistributing the birds.
        Derby.TotalRondas = 1
        Derby.CrearRondas()
        Derby.EsOrdenamientoAscendente = True
        Derby.CambioOrdenamiento_ = False
        Derby.DistribucionInicialDeGallos()

        CotejarLibre()

        MostrarPeleasEnLibre()
        MostrarGallosSinCotejarLibre()
    End Sub

    Private Sub MostrarPeleasEnLibre()
        TextBoxLibre.Text = ""

        For Each ronda_ As ClassRonda In ClassDerby.Rondas
            Select Case ronda_.NoRonda_
                Case 1
                    TextBoxLibre.Text = ronda_.ObtenerPeleasEnText()

            End Select

        Next
    End Sub

    Private Sub CotejarLibre()
        Derby.CotejarLibre()
        ' The unmatched list is refreshed here and again by the caller after the fights are shown.
        MostrarGallosSinCotejarLibre()
    End Sub

    Private Sub MostrarPeleasYNoCotejados()
        MostrarGallosSinCotejar()
        MostrarPeleasEnRondas()
    End Sub

    Private Sub ButtonFijar4_Click(sender As Object, e As EventArgs) Handles ButtonFijar4.Click
        If ListBox4.SelectedIndex > -1 Then
            ' Existing fights are cleared before the selected bird's fight is fixed, then the
            ' remaining birds are matched around it.
            Derby.BorrarPeleas()
            ' ListBox4 maps to Rondas(3), the fourth round, and the round number passed is the
            ' 1-based 4.
            Derby.FijarPeleaXGallo(Derby.Rondas(3).GallosNoCotejables(ListBox4.SelectedIndex), 4)
            Derby.CotejarPorRondas()
            MostrarPeleasYNoCotejados()
        End If
    End Sub

    Private Sub ButtonFijar3_Click(sender As Object, e As EventArgs) Handles ButtonFijar3.Click
        If ListBox3.SelectedIndex > -1 Then
            Derby.BorrarPeleas()
            Derby.FijarPeleaXGallo(Derby.Rondas(2).GallosNoCotejables(ListBox3.SelectedIndex), 3)
            Derby.CotejarPorRondas()
            MostrarPeleasYNoCotejados()
        End If
    End Sub

    Private Sub ButtonFijar2_Click(sender As Object, e As EventArgs) Handles ButtonFijar2.Click
        If ListBox2.SelectedIndex > -1 Then
            Derby.BorrarPeleas()
            Derby.FijarPeleaXGallo(Derby.Rondas(1).GallosNoCotejables(ListBox2.SelectedIndex), 2)
            Derby.CotejarPorRondas()
            MostrarPeleasYNoCotejados()
        End If
    End Sub

    Private Sub ButtonFijar1_Click(sender As Object, e As EventArgs) Handles ButtonFijar1.Click
        If ListBox1.SelectedIndex > -1 Then
            Derby.BorrarPeleas()
            Derby.FijarPeleaXGallo(Derby.Rondas(0).GallosNoCotejables(ListBox1.SelectedIndex), 1)
            Derby.CotejarPorRondas()
            MostrarPeleasYNoCotejados()
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If ListBoxLibre.SelectedIndex > -1 Then
            Derby.BorrarPeleas()
            ' In free mode there is only one round, so ListBoxLibre indexes Rondas(0) and round 1
            ' is passed.
            Derby.FijarPeleaXGallo(Derby.Rondas(0).GallosNoCotejables(ListBoxLibre.SelectedIndex), 1)
            ' Free matching is rerun instead of CotejarPorRondas so the single-round settings stay
            ' in effect.
            CotejarLibre()
            MostrarPeleasEnLibre()
            MostrarGallosSinCotejarLibre()
        End If
    End Sub
End Class
