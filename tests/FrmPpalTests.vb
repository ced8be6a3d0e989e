''' <summary>
''' Drives frmPpal without ever showing it: Llama invokes its private handlers through reflection,
''' and every test ends in Cierra so the form leaves the generator's Shared Avance event. The
''' new-project button must clear both paths and the node count, put 1 in Dx and Dy and 100 in the
''' storm and simulation counts, hide the cancel button and reset width and caption. Closing the
''' window must leave the generator's estado False. Loading a 0.05° square sizes the grid at 5567
''' nodes each way for 1 m spacing, and typing 1000 into Dx alone redoes only Nx, giving 7.
''' </summary>
Public Class FrmPpalTests
    <Fact>
    Public Sub NuevoProyectoRestableceLosCampos()
        Dim f As New frmPpal
        f.TxtEntrada.Text = "curvas.dat"
        f.txtDx.Text = "500"
        f.TxtShape.Text = "zona.shp"
        f.txtNoDeTormentas.Text = "7"
        f.txtNoDeSimulaciones.Text = "9"
        f.txtNx.Text = "12"
        f.btnCancela.Visible = True
        f.lblBar.Text = "x"
        f.Text = "otro"
        Llama(f, "ToolStripButton_Click", f.ToolStripButton1, EventArgs.Empty)
        Assert.Equal("", f.TxtEntrada.Text)
        Assert.Equal("", f.TxtShape.Text)
        Assert.Equal("1", f.txtDx.Text)
        Assert.Equal("1", f.txtDy.Text)
        Assert.Equal("100", f.txtNoDeTormentas.Text)
        Assert.Equal("100", f.txtNoDeSimulaciones.Text)
        Assert.Equal("", f.txtNx.Text)
        Assert.False(f.btnCancela.Visible)
        Assert.Equal("", f.lblBar.Text)
        Assert.Equal(706, f.Width)
        Assert.Equal("WELTEZO - Lluvia NH |", f.Text)
        Cierra(f)
    End Sub

    <Fact>
    Public Sub CerrarLaVentanaCancelaLaEjecucion()
        Dim f As New frmPpal
        Dim gen As GeneraTormenta = GetType(frmPpal).GetProperty("tormenta", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)
        Llama(f, "OnFormClosing", New FormClosingEventArgs(CloseReason.UserClosing, False))
        Cierra(f)
        Assert.False(gen.estado)
    End Sub

    <Fact>
    Public Sub LoadShpDimensionaLaMallaYDxLaRecalcula()
        Dim shp As String = ShapePoligono(Carpeta, 0, 0, 0.05, 0, 0.05, 0.05, 0, 0.05)
        Dim f As New frmPpal
        f.TxtEntrada.Text = "curvas.dat"
        f.loadShp(shp)
        Assert.Equal(shp, f.TxtShape.Text)
        Assert.Equal("1", f.txtDx.Text)
        ' 0.05° is 5566 m wide at latitude 0.025° and 5566 m high: one node a metre, plus one.
        Assert.Equal("5567", f.txtNx.Text)
        Assert.Equal("5567", f.txtNy.Text)
        Assert.True(f.Button1.Enabled)
        Assert.True(f.Width > 708)
        f.txtDx.Text = "1000"
        Assert.Equal("7", f.txtNx.Text)
        Assert.Equal("5567", f.txtNy.Text)
        Cierra(f)
    End Sub
End Class
