''' <summary>
''' Checks how padf.leePADF reads curve files and how CurvaPADF finds isohyets. Blocks open with "="
''' and take Duracion, TR and CV(TR) in either order, with a tab or spaces between the two numbers
''' of a point. When a later block repeats a duration and TR, the first block is kept and the later
''' one dropped. The rest come back sorted by duration then TR, and a missing file gives no curves.
''' Describe runs to Count, so Count is the last point's index. Areas 10 and 20 with depths 50 and
''' 40 give isohyets 50 and 10, linear between and held beyond both ends, and corrigeCurva first
''' sorts points by area.
''' </summary>
Public Class PadfTests
    <Fact>
    Public Sub LeePADFOrdenaLasCurvasYDescartaElBloqueRepetido()
        Dim texto As String = String.Join(vbLf, "=", "Duracion: 120", "TR: 50", "CV(TR): 0.3", "1 90", "10 70", "100 40",
                                          "=", "TR: 10", "Duracion: 60", "CV(TR): 0.2", "1 60", "10" & vbTab & "50",
                                          "=", "Duracion: 120", "TR: 50", "CV(TR): 0.5", "5 5",
                                          "=", "Duracion: 60", "TR: 100", "CV(TR): 0.25", "1 80", "50 60") & vbLf
        Dim curvas As CurvasPADF = New padf().leePADF(Archivo(Carpeta, "curvas.dat", texto))
        Assert.Equal(3, curvas.getCount)
        Assert.Equal({60.0, 10, 0.2, 1, 60, 10, 50}, Describe(curvas.getCurva(0)))
        Assert.Equal({60.0, 100, 0.25, 1, 80, 50, 60}, Describe(curvas.getCurva(1)))
        Assert.Equal({120.0, 50, 0.3, 1, 90, 10, 70, 100, 40}, Describe(curvas.getCurva(2)))
        Assert.Equal(0, New padf().leePADF(IO.Path.Combine(Carpeta, "no-existe.dat")).getCount)
        ' Blank lines and spaces around or between the two numbers are read past.
        texto = String.Join(vbLf, "=", "Duracion: 60", "TR: 10", "CV(TR): 0.2", "1  60", "", " 10 50 ", "",
                            "=", "Duracion: 60", "TR: 100", "CV(TR): 0.25", "1 80", "50" & vbTab & "60 ")
        curvas = New padf().leePADF(Archivo(Carpeta, "curvas.dat", texto))
        Assert.Equal(2, curvas.getCount)
        Assert.Equal({60.0, 10, 0.2, 1, 60, 10, 50}, Describe(curvas.getCurva(0)))
        Assert.Equal({60.0, 100, 0.25, 1, 80, 50, 60}, Describe(curvas.getCurva(1)))
    End Sub

    ' Duration, TR, CV, then area and depth of each point.
    Private Function Describe(ByVal c As CurvaPADF) As Double()
        Dim d As New List(Of Double) From {c.duracion, c.valorTR, c.valorCV}
        For i As Integer = 0 To c.Count
            d.Add(c.getValor(CurvaPADF.Fila.Area, i))
            d.Add(c.getValor(CurvaPADF.Fila.Precipitacion, i))
        Next
        Return d.ToArray
    End Function

    Private Function Curva(ParamArray puntos() As Double) As CurvaPADF
        Dim c As New CurvaPADF
        For i As Integer = 0 To puntos.Length - 1 Step 2
            c.addValor(puntos(i), puntos(i + 1), 0)
        Next
        Return c
    End Function

    <Fact>
    Public Sub InterpolaEnElPrimerTramoYEnLosExtremos()
        ' The comment's example: areas 10 and 20 with values 50 and 40 give 45 at area 15.
        Dim c As CurvaPADF = Curva(10, 50, 20, 40)
        Assert.Equal(45.0, c.Interpola(15, CurvaPADF.Fila.Precipitacion), 9)
        Assert.Equal(30.0, c.Interpola(15, CurvaPADF.Fila.Isoyeta), 9)
        Assert.Equal(50.0, c.Interpola(5, CurvaPADF.Fila.Isoyeta), 9)
        Assert.Equal(10.0, c.Interpola(25, CurvaPADF.Fila.Isoyeta), 9)
        Assert.Equal(45.0, Curva(10, 50, 20, 40, 40, 30).Interpola(15, CurvaPADF.Fila.Precipitacion), 9)
    End Sub

    <Fact>
    Public Sub CorrigeCurvaOrdenaDerivaYAcotaLasIsoyetas()
        Dim c As CurvaPADF = Curva(20, 40, 10, 50)
        c.corrigeCurva()
        Assert.Equal(10.0, c.getValor(CurvaPADF.Fila.Area, 0))
        Assert.Equal(50.0, c.getValor(CurvaPADF.Fila.Isoyeta, 0))
        Assert.Equal(10.0, c.getValor(CurvaPADF.Fila.Isoyeta, 1), 9)
        ' Isohyets never grow with area, and are never negative.
        Dim sube As CurvaPADF = Curva(10, 50, 20, 60)
        sube.corrigeCurva()
        Assert.Equal(50.0, sube.getValor(CurvaPADF.Fila.Isoyeta, 1))
        Dim cae As CurvaPADF = Curva(10, 50, 20, 20)
        cae.corrigeCurva()
        Assert.Equal(0.0, cae.getValor(CurvaPADF.Fila.Isoyeta, 1))
    End Sub
End Class
