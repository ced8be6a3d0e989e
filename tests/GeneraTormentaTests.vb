Imports System.Globalization
Imports Crisis.Geometry
Imports WELTEZO.FileTypes
Imports WELTEZO.FileTypes.Enumeraciones
Imports WELTEZO.HazardGrid
Imports WELTEZO.MetadatosCAPRA

Public Class GeneraTormentaTests
    ' A triangle: the grid's corner nodes at (0.05, 0.05) and around it lie outside.
    Private Function Triangulo() As Shape
        Dim shp As New Shape
        ' ShapePoligono closes the ring itself, so three corners give a right triangle whose box
        ' runs 0 to 0.05 both ways, and nodes beyond the hypotenuse x + y = 0.05 fall outside it.
        shp.OpenRead(ShapePoligono(Carpeta, 0, 0, 0.05, 0, 0, 0.05))
        Return shp
    End Function

    Private Function CurvaDePrueba() As CurvaPADF
        ' Three points whose depth falls as area grows: 100 at area 1, 80 at area 10 and 50 at
        ' area 100.
        Dim c As New CurvaPADF
        c.addValor(1, 100, 0)
        c.addValor(10, 80, 0)
        c.addValor(100, 50, 0)
        Return c
    End Function

    <Fact>
    Public Sub LaTormentaSigueLasIsoyetasDentroDelShapeYCeroFuera()
        Dim shp As Shape = Triangulo()
        Dim gen As New GeneraTormenta With {.curva = CurvaDePrueba()}
        ' frmPpal's progress bar takes one step an Avance event: 2·Nx·Ny + NSimulaciones a storm.
        Dim avances As Integer = 0
        Dim cuenta As GeneraTormenta.AvanceEventHandler = Sub(n) avances += n
        ' Avance is Shared, so the counter is attached only around the first storm and detached
        ' before the second; tests run one at a time, so no other storm can add to it.
        AddHandler GeneraTormenta.Avance, cuenta
        ' Nx and Ny of 11, frequency 0.5, CV 0 and 3 simulations, so 2·11·11 + 3 gives the 245
        ' steps checked next.
        Dim exacta As EscenarioNormal = gen.generaTormenta(shp, 11, 11, 0.5, 0, 3, "exacta")
        RemoveHandler GeneraTormenta.Avance, cuenta
        Assert.Equal(2 * 11 * 11 + 3, avances)
        ' 400 simulations at CV 0.2 bring the sampled ratio of spread to mean near 0.2 at each
        ' inside node, within the 0.14 to 0.26 band checked below.
        Dim dispersa As EscenarioNormal = gen.generaTormenta(shp, 11, 11, 0.5, 0.2, 400, "dispersa")
        ' Index 0 is the first point and Count the last, so these are the isohyets at the smallest
        ' and largest areas.
        Dim iMin As Double = gen.curva.getValor(CurvaPADF.Fila.Isoyeta, gen.curva.Count)
        Dim iMax As Double = gen.curva.getValor(CurvaPADF.Fila.Isoyeta, 0)
        Dim valores As New HashSet(Of Double)
        For i As Integer = 1 To 11
            For j As Integer = 1 To 11
                ' Grid (1,1) is each node's mean over the simulations and (1,2) its spread, which
                ' the ratio below divides by that mean to get the CV.
                Dim media As Double = exacta.mvarGrids(1, 1).GetZ(i, j)
                If shp.InsideShape(exacta.mvarGrids(1, 1).GetCoordinates(i, j)) Then
                    ' With CV 0 every simulation is the storm's isohyet at that node.
                    Assert.InRange(media, iMin, iMax)
                    Assert.Equal(0.0, exacta.mvarGrids(1, 2).GetZ(i, j), 3)
                    ' Rounded to 6 decimals so that nodes with the same mean count once; more than
                    ' 10 distinct values shows the storm varies across the triangle instead of
                    ' being one flat depth.
                    valores.Add(Math.Round(media, 6))
                    Dim cv As Double = dispersa.mvarGrids(1, 2).GetZ(i, j) / dispersa.mvarGrids(1, 1).GetZ(i, j)
                    Assert.InRange(cv, 0.14, 0.26)
                Else
                    Assert.Equal(0.0, media)
                    Assert.Equal(0.0, dispersa.mvarGrids(1, 1).GetZ(i, j))
                End If
            Next
        Next
        Assert.True(valores.Count > 10)
        Assert.Equal(0.0, exacta.mvarGrids(1, 1).GetZ(11, 11))
        Assert.Equal(0.5, exacta.Frecuencia)
        Assert.Equal("exacta", exacta.Nombre)
    End Sub

    <Fact>
    Public Sub ConEstadoFalsoLaTormentaSeCancela()
        ' With estado already False the run stops and returns Nothing instead of a scenario;
        ' closing frmPpal sets this same flag to False.
        Dim gen As New GeneraTormenta With {.curva = CurvaDePrueba(), .estado = False}
        Assert.Null(gen.generaTormenta(Triangulo(), 5, 5, 1, 0.2, 10, "cancelada"))
    End Sub

    <Fact>
    Public Sub ProcesarEscribeCadaTormentaComoEscenarioDelAme()
        Dim dir As String = Carpeta()
        ' Two curves of 60 minutes, TR 10 with CV 0.2 and TR 100 with CV 0.3, two points each;
        ' leePADF returns them sorted, TR 10 first.
        Dim texto As String = String.Join(vbLf, "=", "Duracion: 60", "TR: 10", "CV(TR): 0.2", "1 60", "50 40",
                                          "=", "Duracion: 60", "TR: 100", "CV(TR): 0.3", "1 90", "50 70")
        ' The chain that Button1_Click runs, with the dialogs left out.
        Dim curvas As CurvasPADF = New padf().leePADF(Archivo(dir, "curvas.dat", texto))
        Dim shp As New Shape
        shp.OpenRead(ShapePoligono(dir, 0, 0, 0.05, 0, 0.05, 0.05, 0, 0.05))
        Dim nTor As Integer = 2
        ' A CRLF inside Abstract must come out as a literal \n so the value stays on one line, and
        ' 0.05 must print with a dot whatever the culture.
        Dim mmd As New MetaDatosCAPRA With {.Abstract = "linea 1" & vbCrLf & "linea 2", .EastBound = 0.05}
        Dim ameSalida As String = IO.Path.Combine(dir, "salida.ame")
        ' One intensity and two moments, so every scenario carries grids (1,1) and (1,2).
        Dim ameS As AMENormal = New AMENormal(TipoAmenaza.Flood, 1S, 2S, TipoDistribucion.Normal, TipoVariable.P, mmd)
        ameS.OpenWrite(ameSalida)
        Dim tormenta As New GeneraTormenta
        Dim generados As New List(Of EscenarioNormal)
        For q As Integer = 0 To curvas.getCount - 1
            tormenta.curva = curvas.getCurva(q)
            ' A return period's yearly frequency, 1/TR, is split evenly among its nTor storms: TR
            ' 100 gives 0.01, so 0.005 for each storm, as checked at the end.
            Dim TR As Object = 1 / curvas.getCurva(q).valorTR
            For t As Integer = 0 To nTor - 1
                ' 4 by 3 nodes, 5 simulations and the curve's own CV.
                Dim ns As EscenarioNormal = tormenta.generaTormenta(shp, 4, 3, TR / nTor, tormenta.curva.valorCV, 5, "Lluvia_Duracion" & curvas.getCurva(q).duracion & "_TR" & curvas.getCurva(q).valorTR & "_Tormenta" & t)
                ameS.AddScenario(ns)
                generados.Add(ns)
            Next
        Next
        ameS.Close()

        Dim lineas As String() = IO.File.ReadAllLines(ameSalida)
        Assert.Contains("Abstract linea 1\nlinea 2", lineas)
        Assert.Contains("EastBound 0.05", lineas)
        ' Header and metadata lines come first; the walk over the scenarios starts at the first
        ' Escenario line.
        Dim k As Integer = Array.IndexOf(lineas, "Escenario Lluvia_Duracion60_TR10_Tormenta0")
        Assert.True(k > 0)
        For Each esc As EscenarioNormal In generados
            Assert.Equal("Escenario " & esc.Nombre, lineas(k))
            ' Substring(11) skips the 11 characters of "Frecuencia "; exact equality needs the
            ' written text to parse back to the very same double.
            Assert.Equal(esc.Frecuencia, Double.Parse(lineas(k + 1).Substring(11), CultureInfo.InvariantCulture))
            k += 2
            For j As Integer = 1 To 2
                ' Both grids span the square's box, 0 to 0.05 both ways, with 4 by 3 nodes; the
                ' Zlo and Zhi after that differ from grid to grid, so only the start is matched.
                Assert.StartsWith("Grid 1 " & j & " 4 3 0 0.05 0 0.05 ", lineas(k))
                For fila As Integer = 1 To 3
                    ' Line fila of the block is node row fila, counted up from ymin, and its
                    ' column col is node col.
                    Dim valores As Double() = lineas(k + fila).Split(" "c).Select(Function(v) Double.Parse(v, CultureInfo.InvariantCulture)).ToArray
                    For col As Integer = 1 To 4
                        Assert.Equal(esc.mvarGrids(1, j).GetZ(col, fila), valores(col - 1))
                    Next
                Next
                ' Each grid takes its header line and 3 rows.
                k += 4
            Next
        Next
        ' Storms loop inside each curve, so list positions 1 and 3 are the second storm of TR 10
        ' and of TR 100.
        Assert.Equal({"Lluvia_Duracion60_TR10_Tormenta1", "Lluvia_Duracion60_TR100_Tormenta1"}, {generados(1).Nombre, generados(3).Nombre})
        ' Position 2 is the first storm of TR 100: 1/100 shared by 2 storms.
        Assert.Equal(0.005, generados(2).Frecuencia, 12)
        ' k stopping at the file's length means nothing follows the last grid: 4 scenarios of 2 +
        ' 2·4 lines each, 40 lines after the header.
        Assert.Equal(lineas.Length, k)
    End Sub
End Class
