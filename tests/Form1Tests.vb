Imports System.Reflection

''' <summary>
''' The jobs as a user runs them: Form1 is made as My.Application makes it, shown (under Xvfb) and clicked.
''' </summary>
Public Class Form1Tests
    Inherits PruebaConDerby

    ''' <summary>
    ''' The default instance from My.Forms is used. Disposing it in Dispose lets the next test's
    ''' access create a fresh form.
    ''' </summary>
    Private ReadOnly Form As Form1

    Public Sub New()
        Form = Global.WindowsAppAlgoritmoTipoHanoiDerby.My.MyProject.Forms.Form1
        ' The form is shown so its controls get handles and PerformClick acts on them.
        Form.Show()
    End Sub

    Public Overrides Sub Dispose()
        ' The form is closed before the base class restores the shared derby state it changed.
        Form.Dispose()
        MyBase.Dispose()
    End Sub

    Private ReadOnly Property CajasRondas As TextBox()
        Get
            ' Box i lists round i+1, which matches ClassDerby.Rondas(i); the per-round checks rely
            ' on that order.
            Return {Form.TextBoxRonda1, Form.TextBoxRonda2, Form.TextBoxRonda3, Form.TextBoxRonda4}
        End Get
    End Property

    Private ReadOnly Property ListasRondas As ListBox()
        Get
            Return {Form.ListBox1, Form.ListBox2, Form.ListBox3, Form.ListBox4}
        End Get
    End Property

    Private Function TotalPeleas(tolerancia As Decimal) As Integer
        ' PeleasValidas asserts every line it reads, so a malformed or invalid fight fails the
        ' test instead of being skipped.
        Return CajasRondas.SelectMany(Function(c) PeleasValidas(c.Text, tolerancia)).Count()
    End Function

    ''' <summary>Sets the tolerance, clicks Cotejar Rondas and returns what the four boxes list.</summary>
    Private Function CotejarRondas(tolerancia As Decimal) As List(Of String)
        Form.NumericUpDownTolerancia.Value = tolerancia
        Form.Button1.PerformClick()
        Return CajasRondas.Select(Function(c) c.Text).ToList()
    End Function

    ''' <summary>The four boxes differ from what they listed before and hold more valid fights.</summary>
    Private Sub AssertCambiaronConMasPeleas(antes As List(Of String), tolerancia As Decimal)
        Assert.NotEqual(antes, CajasRondas.Select(Function(c) c.Text).ToList())
        ' The earlier text is recounted at the same tolerance, so both totals use one rule.
        Assert.True(TotalPeleas(tolerancia) > antes.Sum(Function(t) PeleasValidas(t, tolerancia).Count))
    End Sub

    <Fact>
    Public Sub AbreConToleranciaPorDefecto()
        Assert.Equal(0.08D, Form.NumericUpDownTolerancia.Value)
        ' The spin box shows the default with three decimals.
        Assert.Equal("0.080", Form.NumericUpDownTolerancia.Text)
    End Sub

    <Fact>
    Public Sub CotejarRondasLlenaLasCuatroRondasSinRepetirPartidos()
        ' At the default 0.08, all 26 birds of each round pair up: 13 fights times 4 rounds gives
        ' 52.
        Form.Button1.PerformClick()

        Dim peleas = CajasRondas.SelectMany(Function(c) PeleasValidas(c.Text, 0.08D)).ToList()
        Assert.Equal(52, peleas.Count)
        ' Each fight is stored as an ordered team pair, so no two teams meet twice across the
        ' rounds.
        Assert.Equal(peleas.Count, peleas.Distinct().Count())
        Assert.All(CajasRondas, Sub(c) Assert.NotEmpty(c.Text))
        Assert.All(ListasRondas, Sub(l) Assert.Empty(l.Items))
    End Sub

    <Fact>
    Public Sub ToleranciaMenorDaMenosPeleasYListaLosGallosSinCotejar()
        CotejarRondas(0.05D)
        ' The click copies the spin box value into the shared tolerance.
        Assert.Equal(0.05D, ClassDerby.Tolerancia)

        ' At 0.05 some fights remain, but fewer than the full 52.
        Assert.InRange(TotalPeleas(0.05D), 1, 51)
        Assert.NotEmpty(ListasRondas.SelectMany(Function(l) l.Items.Cast(Of Object)))
        ' Every bird of a round is in one of its fights or listed as unmatched.
        For i = 0 To 3
            ' Each fight holds 2 birds, so 2 times the fights plus the unmatched birds must be 26
            ' per round.
            Assert.Equal(26, 2 * PeleasValidas(CajasRondas(i).Text, 0.05D).Count + ListasRondas(i).Items.Count)
        Next
    End Sub

    <Fact>
    Public Sub FijarUnGalloLePoneUnaPeleaFijadaYSinSeleccionNoHaceNada()
        CotejarRondas(0.03D)
        ' Only the spin box changes here; round 1 stays as it was paired at 0.03, with unmatched
        ' birds listed.
        Form.NumericUpDownTolerancia.Value = 0.08D
        Dim antes = Form.TextBoxRonda1.Text

        Form.ButtonFijar1.PerformClick()
        ' With nothing selected, the click leaves the round's text as it was.
        Assert.Equal(antes, Form.TextBoxRonda1.Text)

        Dim anillo_ = Anillo(Form.ListBox1.Items(0))
        Form.ListBox1.SelectedIndex = 0
        Form.ButtonFijar1.PerformClick()

        Assert.True(EstaEnPeleaFijada(anillo_, ClassDerby.Rondas(0)))
        ' The ring followed by "(" appears only in a fight line, in the form ring(weight).
        Assert.Contains($"{anillo_}(", Form.TextBoxRonda1.Text)
    End Sub

    <Fact>
    Public Sub ReubicarGalloR1ARonda2ConElDialogoCambiaLasRondas()
        Dim antes = CotejarRondas(0.05D)
        Dim anillo_ = Anillo(Form.ListBox1.Items(0))
        Form.ListBox1.SelectedIndex = 0

        ' The dialog is modal: a timer answers it as the user does, round 2 and Aceptar.
        Dim elegida As FormSeleccionarRonda = Nothing
        Using reloj As New Timer With {.Interval = 50}
            AddHandler reloj.Tick, Sub()
                                       elegida = Application.OpenForms.OfType(Of FormSeleccionarRonda)().FirstOrDefault()
                                       ' The timer keeps polling until the dialog has opened.
                                       If elegida Is Nothing Then Return
                                       ' The timer is stopped first so the handler answers the
                                       ' dialog only once.
                                       reloj.Stop()
                                       elegida.NumericUpDownRonda.Value = 2
                                       elegida.ButtonAceptar.PerformClick()
                                   End Sub
            reloj.Start()
            Form.ButtonReubicarR1.PerformClick()
        End Using

        Assert.NotNull(elegida)
        Assert.Equal(DialogResult.OK, elegida.DialogResult)
        AssertCambiaronConMasPeleas(antes, 0.05D)
        Assert.DoesNotContain(ClassDerby.Rondas(0).Gallos, Function(g) g.Anillo = anillo_)
    End Sub

    <Fact>
    Public Sub ReubicacionAutomaticaTrasCotejarRondasMueveGallos()
        Dim antes = CotejarRondas(0.05D)
        Dim listadosAntes = ListasRondas.Sum(Function(l) l.Items.Count)

        Form.ButtonReubicacionAutomatica.PerformClick()

        ' Derby is a non-public instance field of Form1, so it is read by reflection.
        Dim derby = CType(GetType(Form1).GetField("Derby", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Form), ClassDerby)
        Assert.NotEmpty(derby.ListaDeReubicaciones)
        AssertCambiaronConMasPeleas(antes, 0.05D)
        ' The automatic relocation must leave fewer birds listed as unmatched.
        Assert.True(ListasRondas.Sum(Function(l) l.Items.Count) < listadosAntes)
    End Sub

    <Fact>
    Public Sub CotejarLibrePareaTodosEnUnaRonda()
        Form.ButtonCotejarLibre.PerformClick()

        ' Free pairing places all 104 birds in one round, and at 0.08 every one of them is
        ' matched.
        Assert.Equal(52, PeleasValidas(Form.TextBoxLibre.Text, 0.08D).Count)
        Assert.Empty(Form.ListBoxLibre.Items)

        ' At 0.060 the ascending order leaves 4 birds after its attempts; the descending order leaves 2.
        Form.NumericUpDownTolerancia.Value = 0.06D
        Form.ButtonCotejarLibre.PerformClick()
        ' 51 fights hold 102 of the 104 birds, which leaves the 2 listed.
        Assert.Equal(51, PeleasValidas(Form.TextBoxLibre.Text, 0.06D).Count)
        Assert.Equal(2, Form.ListBoxLibre.Items.Count)
    End Sub

    <Fact>
    Public Sub FijarLibreLePoneUnaPeleaFijadaAlGalloSeleccionado()
        ' At 0.070 the first bird listed has no free partner within the tolerance; the second has.
        Form.NumericUpDownTolerancia.Value = 0.07D
        Form.ButtonCotejarLibre.PerformClick()
        ' 104 birds are split between fights of 2 and the list of unmatched birds.
        Assert.Equal(104, 2 * PeleasValidas(Form.TextBoxLibre.Text, 0.07D).Count + Form.ListBoxLibre.Items.Count)
        Dim anillo_ = Anillo(Form.ListBoxLibre.Items(1))
        Form.ListBoxLibre.SelectedIndex = 1

        ' Button2 pins the selected free bird, and its fight is placed in the first shared round.
        Form.Button2.PerformClick()

        Assert.True(EstaEnPeleaFijada(anillo_, ClassDerby.Rondas(0)))
        ' The result is discarded; the call is there only for the checks it makes on every line.
        PeleasValidas(Form.TextBoxLibre.Text, 0.07D)
        Assert.Contains($"{anillo_}(", Form.TextBoxLibre.Text)
    End Sub
End Class
