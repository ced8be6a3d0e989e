' Generates synthetic storm rainfall over a polygon shapefile from a curves file read by padf,
' writing the scenarios to an .ame file and drawing each one over the shape. The user picks both
' inputs, sets cell sizes and the counts of storms and simulations, and Button1_Click runs
' GeneraTormenta once per storm for every curve. loadShp builds the shared GridHeader hdr and the
' drawing surface GPic from the shape bounds, so it must run before the cell counts, the metadata
' or the preview are computed. Cancelling clears ejecutar and the generator's estado flag, and
' progress comes back through the generator's Avance event. Project settings are saved to and
' restored from XML by the toolbar and menu handler.
Imports Crisis.Graph2
Imports Crisis.Geometry
Imports WELTEZO.FileTypes.Enumeraciones
Imports WELTEZO.FileTypes
Imports WELTEZO.HazardGrid
Imports WELTEZO.RandomFunctions
Imports WELTEZO.MetadatosCAPRA

Public Class frmPpal

    ''' <summary>
    ''' Its Avance event is handled by PesoAvance to step the progress bar; this form sets its curva
    ''' before each curve and its estado at the start of a run and on cancel.
    ''' </summary>
    Private WithEvents tormenta As GeneraTormenta = New GeneraTormenta
    ''' <summary>
    ''' Path of the .ame file written by the current run, chosen in Button1_Click.
    ''' </summary>
    Private ameSalida As String
    ''' <summary>
    ''' Button1_Click sets it back to True at the start of each run; a storm is generated only while
    ''' it is True.
    ''' </summary>
    Private ejecutar As Boolean = True
    ''' <summary>
    ''' Preview bitmap in the shape's coordinates, rebuilt by loadShp; Button1_Click draws on it and
    ''' PictureBox1_Paint copies it out.
    ''' </summary>
    Private GPic As GraficaWELTEZO
    ''' <summary>
    ''' Grid header spanning the shape bounds, built in loadShp and read by the cell-count handler
    ''' and by baseMetadatos.
    ''' </summary>
    Private hdr As GridHeader
    Private hp As HelpProvider = New HelpProvider

#Region "SUBRUTINAS"
    'procesa
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click, ToolStripButton6.Click
        ' Dir returns an empty string for a missing path, so both files must exist; And evaluates
        ' both checks.
        If Dir(TxtEntrada.Text).Length > 0 And Dir(TxtShape.Text).Length > 0 Then
            ' Empty when the dialog is cancelled or the chosen name does not end in .ame.
            ameSalida = ArchivoSalida({".ame"}, My.Resources.ame & " (*.ame) | *.ame")
            If ameSalida = "" Then
                MsgBox(My.Resources.faltaArchivo)
                Exit Sub
            End If
            btnCancela.Visible = True
            ejecutar = True
            My.Application.DoEvents()

            '------
            Dim pc As New padf 'WELTEZO.FileTypes.padf
            Dim curvas As CurvasPADF = pc.leePADF(TxtEntrada.Text)
            Dim shp As Shape = New Shape 'WELTEZO.FileTypes.Shape
            shp.OpenRead(TxtShape.Text)
            Dim nTR As Integer = curvas.getCount
            Dim nSim As Integer = txtNoDeSimulaciones.Text
            Dim nTor As Integer = txtNoDeTormentas.Text
            Dim nx As Integer = txtNx.Text
            Dim ny As Integer = txtNy.Text
            ' Process and the menus stay off while DoEvents pumps clicks, so no second run starts.
            ' They go off only after the boxes are read, so a bad number does not leave them off.
            Button1.Enabled = False
            ToolStrip1.Enabled = False
            MenuStrip1.Enabled = False
            Dim cs As ColorStructure = ColorStructure.DefaultStructure(255)
            ' The metadata reads hdr, which only loadShp builds.
            Dim mmd As MetaDatosCAPRA = baseMetadatos(nTR)
            mmd.Display(True)


            ' Opened once; every storm of every curve goes into this one file, which is closed
            ' after the loops.
            Dim ameS As AMENormal = New AMENormal(TipoAmenaza.Flood, 1S, 2S, TipoDistribucion.Normal, TipoVariable.P, mmd)
            ameS.OpenWrite(ameSalida)
            ProgressBar1.Minimum = 0
            ' The maximum budgets nx·ny + nSim + nx·ny steps per storm: 2 curves, 100 storms,
            ' 10×10 cells and 100 simulations give 2·100·(100+100+100) = 60000.
            ProgressBar1.Maximum = nTR * nTor * ((nx * ny) + nSim + (nx * ny))
            ' Lets the generator run; btnCancela_Click clears it.
            tormenta.estado = True
            For q As Integer = 0 To nTR - 1
                ' generaTormenta is passed tormenta.curva.valorCV, so curva must be set before any
                ' storm of that curve.
                tormenta.curva = curvas.getCurva(q)
                ' The frequency of the return period is split evenly among its storms: TR 50 with
                ' 100 storms gives 0.02/100 = 0.0002 per storm.
                Dim frecuencia As Double = 1 / curvas.getCurva(q).valorTR
                For t As Integer = 0 To nTor - 1
                    ' The counter is zero-based, so with 2 curves of 100 storms the last storm
                    ' shows 199 of 200.
                    lblBar.Text = My.Resources.procesando & " " & (q * nTor + t) & " de " & (nTR * nTor)
                    If ejecutar Then
                        Dim inicio As Date = Date.Now
                        ' The scenario name joins duration, return period and storm index, e.g.
                        ' Lluvia_Duracion24_TR50_Tormenta3.
                        Dim ns As EscenarioNormal = tormenta.generaTormenta(shp, nx, ny, frecuencia / nTor, tormenta.curva.valorCV, nSim, "Lluvia_Duracion" & curvas.getCurva(q).duracion & "_TR" & curvas.getCurva(q).valorTR & "_Tormenta" & t)
                        ' When Nothing comes back, no scenario is added and nothing is drawn; the
                        ' loop moves on to the next storm.
                        If Not IsNothing(ns) Then
                            Dim fin As Date = Date.Now
                            ' The time of this storm alone, in whole seconds, times the storms
                            ' left counting this one. Example: 3 s at q=0, t=10 with 2 curves of
                            ' 100 storms gives 3·(200−10) = 570 s, shown as 9 minutes 30 seconds.
                            ' A storm under one second gives zero.
                            Dim terminado As Long = DateDiff(DateInterval.Second, inicio, fin)
                            terminado *= ((nTR * nTor) - (q * nTor + t))
                            Dim ts As TimeSpan = New TimeSpan(0, 0, terminado)
                            Dim tiempo As String = Format(ts.Days, "0d:") & Format(ts.Hours, "0h:") & Format(ts.Minutes, "00m:") & Format(ts.Seconds, "00s")
                            lblBar2.Text = My.Resources.tiempoRestante & " " & tiempo
                            My.Application.DoEvents()
                            ameS.AddScenario(ns)
                            ' Clears the bitmap, draws grid (1,1) of the scenario with the color
                            ' scale from above, outlines the shape, then copies the result into
                            ' the picture box.
                            GPic.ClearBM()
                            GPic.DibujaGRN(ns.mvarGrids(1, 1), cs, 0)
                            GPic.DibujaShape(shp, System.Drawing.Pens.Black)
                            PictureBox1.Refresh()
                            GPic.DibujaAPictureBox(PictureBox1)
                        End If
                    Else
                        Exit For
                    End If
                Next t
                ' Also leaves the outer loop.
                If Not ejecutar Then Exit For
            Next q
            ' Runs whether the loops finished or were cancelled.
            ameS.Close()
            If ejecutar Then
                MsgBox(My.Resources.ameTerminado, MsgBoxStyle.Information, My.Resources.terminado)
            Else
                ' Shown here, so that a cancel during the last storm of a curve is reported too.
                MsgBox(My.Resources.ejecucionInterrumpida, MsgBoxStyle.Exclamation, My.Resources.cancelado)
            End If
            ' Restores what the start of the run changed.
            ProgressBar1.Value = 0
            btnCancela.Visible = False
            Button1.Enabled = True
            ToolStrip1.Enabled = True
            MenuStrip1.Enabled = True
            lblBar.Text = ""
        Else
            MsgBox(My.Resources.archInexistente)
        End If
    End Sub
    'slecciona el shape
    Private Sub BtnShape_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShape.Click, TxtShape.DoubleClick
        Dim archivoSHP As String = ArchivoEntrada({".shp"}, My.Resources.shape & " (*.shp) | *.shp")
        loadShp(archivoSHP)
    End Sub
    ''' <summary>
    ''' Only polygon shapefiles are accepted. An empty path changes nothing; a missing file only
    ''' resets the width and clears TxtShape; another shape type does the same and shows a message.
    ''' </summary>
    Public Sub loadShp(ByVal archivo As String)
        If archivo.Length > 0 Then
            ' Back to the base width before growing by the preview width below, so repeated loads
            ' do not keep widening the form.
            Me.Width = 708
            TxtShape.Text = ""
            If System.IO.File.Exists(archivo) Then
                Dim shp As Shape = New Shape 'WELTEZO.FileTypes.Shape
                shp.OpenRead(archivo)
                If shp.ShapeType = WELTEZO.FileTypes.Enumeraciones.ShapeTypes.cPOLYGON Then
                    TxtShape.Text = archivo
                    ' Process is enabled only when both input paths are filled;
                    ' BtnArchivoEntrada_Click applies the same rule from the other side.
                    If Not TxtEntrada.Text = "" Then
                        Button1.Enabled = True
                        ToolStripButton6.Enabled = True
                    End If
                    hdr = New GridHeader
                    hdr.FillGridHeader(1S, 1S, shp.Bounds.Xmin, shp.Bounds.Xmax, shp.Bounds.Ymin, shp.Bounds.Ymax, 0, 0)
                    txtDx.Text = "1"
                    txtDy.Text = "1"
                    ' Assigning "1" raises TextChanged only if the text changed, so the handler is
                    ' called directly for both boxes to recompute Nx and Ny for the new header; it
                    ' picks the box from the sender.
                    txtDx_TextChanged(txtDx, Nothing)
                    txtDx_TextChanged(txtDy, Nothing)
                    Dim bb As BoundingBox = shp.Bounds
                    ' Keeps the bounds' aspect ratio at the picture box height: height 400 and
                    ' bounds 2000×1000 give 800 px, and the form widens by 880.
                    Dim newWidth As Integer = (PictureBox1.Height * (bb.Xmax - bb.Xmin)) / (bb.Ymax - bb.Ymin)
                    GPic = New GraficaWELTEZO(bb.Xmin, bb.Xmax, bb.Ymin, bb.Ymax, newWidth, PictureBox1.Height, Color.White, PictureBox1.Font)
                    Me.Width += newWidth * 1.1
                    GPic.DibujaShape(shp, System.Drawing.Pens.Black)
                Else
                    MsgBox(My.Resources.shpNoSoportado)
                End If
            End If
        End If
    End Sub
    'selecciona el ARCHIVO PADF
    Private Sub BtnArchivoEntrada_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnArchivoEntrada.Click, TxtEntrada.DoubleClick
        ' ArchivoEntrada returns empty for any ending other than .dat or .txt.
        Dim archivo As String = ArchivoEntrada({".dat", ".txt"}, My.Resources.padf & " (*.dat) | *.dat|" & My.Resources.texto & " (*.txt) | *.txt")
        If archivo.Length > 0 Then
            TxtEntrada.Text = OpenFileDialog1.FileName
            If TxtShape.Text <> "" Then
                Button1.Enabled = True
                ToolStripButton6.Enabled = True
            End If
        End If
    End Sub
    'abre el dialogo para cargar archivos
    Private Function ArchivoEntrada(ByVal filext() As String, ByVal filtro As String) As String
        OpenFileDialog1.Filter = filtro
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog()
        If OpenFileDialog1.FileName.Length > 0 Then
            For i As Integer = 0 To filext.Length - 1
                If OpenFileDialog1.FileName.ToLower.EndsWith(filext(i)) Then
                    Return OpenFileDialog1.FileName
                End If
            Next
        End If
        Return ""
    End Function
    'abre el dialogo para obtener el archivo salida
    Private Function ArchivoSalida(ByVal filext() As String, ByVal filtro As String) As String
        SaveFileDialog1.Filter = filtro
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        If SaveFileDialog1.FileName.Length > 0 Then
            For i As Integer = 0 To filext.Length - 1
                If SaveFileDialog1.FileName.EndsWith(filext(i)) Then
                    Return SaveFileDialog1.FileName
                End If
            Next
        End If
        Return ""
    End Function
    'sub que actualiza la barra de progreso
    Private Sub PesoAvance(ByVal nsim As Integer) Handles tormenta.Avance
        ' One step per Avance event; DoEvents lets a cancel click be handled while a storm is
        ' still being generated.
        ProgressBar1.Value += 1
        My.Application.DoEvents()
    End Sub
    'sub que cancela la ejecucion
    Private Sub btnCancela_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancela.Click, MyBase.FormClosing
        ' Closing the form cancels too. ejecutar stops the loops before the next storm; estado
        ' is handed to the generator for the storm already running.
        ejecutar = False
        tormenta.estado = False
    End Sub
    'sub que actualiza la imagen del shape
    Private Sub PictureBox1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint
        If GPic Is Nothing Then Exit Sub
        If GPic.BM Is Nothing Then Exit Sub
        ' Copies only the invalidated region, at the same pixel coordinates, so bitmap pixels map
        ' one-to-one onto the picture box.
        e.Graphics.DrawImage(GPic.BM, e.ClipRectangle, e.ClipRectangle, GraphicsUnit.Pixel)
    End Sub
    'sub que posiciona la aplicacion al centro y verifica si ya estala licencia
    Private Sub frmPpal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Left = (Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2
        Me.Top = (Screen.PrimaryScreen.Bounds.Height - Me.Height) / 2
        ' The help file is looked for in the current directory.
        hp.HelpNamespace = System.IO.Directory.GetCurrentDirectory & "\" & My.Resources.ArchivoAyuda
        hp.SetHelpKeyword(Me, MyHeaderFile.Uso.ToString)
        hp.SetHelpNavigator(Me, HelpNavigator.TopicId)
        'aqui verifica la licencia
        If Not System.IO.File.Exists("ACUERDO DE LICENCIA.rtf") Then
            ' The licence file is also found through the current directory; without it, End stops
            ' the application.
            MsgBox("No se encuentra el archivo de acuerdo de licencia", MsgBoxStyle.OkOnly, "Error")
            End
        End If
        ' Per-user key named after the assembly; its Path value holds the folder the program runs
        ' from.
        Dim llave As String = "Software\WELTEZO\" & My.Application.Info.AssemblyName
        Dim folder As String = System.IO.Directory.GetCurrentDirectory
        Dim lic As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey(llave)
        ' A missing key or Path value is written with the current folder. A stored path not
        ' starting with that folder is overwritten, with a trailing backslash when the stored one
        ' ended in one.
        If IsNothing(lic) Then
            My.Computer.Registry.CurrentUser.CreateSubKey(llave, Microsoft.Win32.RegistryKeyPermissionCheck.Default).SetValue("Path", folder)
        Else
            If IsNothing(lic.GetValue("Path")) Then
                My.Computer.Registry.CurrentUser.CreateSubKey(llave, Microsoft.Win32.RegistryKeyPermissionCheck.Default).SetValue("Path", folder)
            Else
                Dim reg As String = lic.GetValue("Path").ToString
                If Not reg.StartsWith(folder) Then
                    If (reg.Substring(reg.Length - 1)).Equals("\") Then
                        My.Computer.Registry.CurrentUser.CreateSubKey(llave, Microsoft.Win32.RegistryKeyPermissionCheck.Default).SetValue("Path", folder & "\")
                    Else
                        My.Computer.Registry.CurrentUser.CreateSubKey(llave, Microsoft.Win32.RegistryKeyPermissionCheck.Default).SetValue("Path", folder & "")
                    End If

                End If
            End If
            ' Only reached when the key was opened; in the other branch lic is Nothing.
            lic.Close()
        End If
    End Sub
    'sub que actualiza las celdas cuando cambia el tamaño
    Private Sub txtDx_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDx.TextChanged, txtDy.TextChanged
        ' Columns = width / Dx, rounded by CInt (halves to even), plus 1, at least 2. Example:
        ' 1000 m wide with Dx 30 gives 33.33, then 33 + 1 = 34. A zero or negative size counts as
        ' 1, and non-numeric text makes CInt throw.
        Dim dim_t As Integer
        Dim n As Double
        Dim msk As MaskedTextBox = sender
        ' With no shape loaded there is no header to divide.
        If TxtShape.Text = "" Then Exit Sub
        If msk.Text = "" Then Exit Sub
        If CInt(msk.Text) > 0 Then dim_t = msk.Text
        If dim_t <= 0 Then dim_t = 1
        Select Case msk.Name
            Case txtDx.Name
                n = hdr.AnchoEnMetros / dim_t
                n = CInt(n) + 1
                If n < 2 Then n = 2
                txtNx.Text = n
            Case txtDy.Name
                n = hdr.AltoEnMetros / dim_t
                n = CInt(n) + 1
                If n < 2 Then n = 2
                txtNy.Text = n
        End Select
    End Sub
#End Region
    ''' <summary>
    ''' Builds the metadata stored with the .ame: an abstract of inputs and counts, the creation
    ''' time and the bounds from hdr. nTR is the curve count; the storm and simulation counts come
    ''' from the text boxes.
    ''' </summary>
    Public Function baseMetadatos(ByVal nTR As Integer) As MetaDatosCAPRA
        Dim mmd As MetaDatosCAPRA = New MetaDatosCAPRA
        mmd.Abstract = My.Resources.padf & ": " & TxtEntrada.Text & vbCrLf & My.Resources.shape & ": " & TxtShape.Text & vbCrLf & vbCrLf & _
              My.Resources.TRtext & ": " & nTR & vbCrLf & _
              My.Resources.tormentasTR & ": " & txtNoDeTormentas.Text & vbCrLf & _
              My.Resources.simulaciones & ": " & txtNoDeSimulaciones.Text & vbCrLf & _
              vbCrLf & _
              My.Resources.generador & ": " & My.Application.Info.ProductName & My.Resources.version & ": " & My.Application.Info.Version.ToString
        mmd.CreationDate = Date.Now.ToString
        mmd.Organization = "Consultora Ejemplo"
        ' East and west come from the X limits, south and north from the Y limits.
        mmd.EastBound = hdr.Xhi
        mmd.WestBound = hdr.Xlo
        mmd.SouthBound = hdr.Ylo
        mmd.NorthBound = hdr.Yhi
        mmd.Url = "http://www.riskplatform.example/"
        Return mmd
    End Function

    'sub relacionado con el toolStrip
    Private Sub ToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click, ToolStripButton1.Click, ToolStripButton2.Click, ToolStripButton5.Click, ToolStripButton3.Click, SalirToolStripMenuItem.Click, SalvarProyectoToolStripMenuItem.Click, NuevoProyectoToolStripMenuItem.Click, AyudaToolStripMenuItem1.Click, AcercaDeWELTEZOLluviaToolStripMenuItem.Click, AbrirProyectoExistenteToolStripMenuItem.Click
        ' The sender is matched by hash code, and each Case pairs a toolbar button with its menu
        ' item.
        Dim mnuSender As Integer = sender.GetHashCode
        Select Case mnuSender
            Case ToolStripButton1.GetHashCode, NuevoProyectoToolStripMenuItem.GetHashCode
                ' Restores default counts and clears the paths; Nx and Ny stay empty until a shape
                ' is loaded.
                TxtEntrada.Text = ""
                TxtShape.Text = ""
                txtDx.Text = "1"
                txtDy.Text = "1"
                txtNoDeTormentas.Text = "100"
                txtNoDeSimulaciones.Text = "100"
                txtNx.Text = ""
                txtNy.Text = ""
                btnCancela.Visible = False
                Me.Width = 706
                lblBar.Text = ""
                lblBar2.Text = ""
                PictureBox1.Refresh()
                Me.Text = "WELTEZO - Lluvia NH |"

            Case ToolStripButton2.GetHashCode, SalvarProyectoToolStripMenuItem.GetHashCode
                ' Six keys are saved; Nx and Ny are not, as they are recomputed from Dx and Dy on
                ' load.
                Dim arch As String = ArchivoSalida({".xml"}, My.Resources.xml & " (*.xml) | *.xml")
                If arch = "" Then Exit Sub
                Dim arxml As xmlRW = New xmlRW
                arxml.addKE("dat", TxtEntrada.Text)
                arxml.addKE("shp", TxtShape.Text)
                arxml.addKE("NTo", txtNoDeTormentas.Text)
                arxml.addKE("NSi", txtNoDeSimulaciones.Text)
                arxml.addKE("Dx", txtDx.Text)
                arxml.addKE("Dy", txtDy.Text)
                arxml.writeXML("LluviaNH", arch)
                Me.Text = "WELTEZO - Lluvia NH | " & System.IO.Path.GetFileName(arch)

            Case ToolStripButton5.GetHashCode, AbrirProyectoExistenteToolStripMenuItem.GetHashCode
                Dim arch As String = ArchivoEntrada({".xml"}, My.Resources.xml & " (*.xml) | *.xml")
                If arch = "" Then Exit Sub
                Dim arxml As xmlRW = New xmlRW
                arxml.readXML(arch)
                ' TxtEntrada is set before loadShp so that its check can enable Process. Dx and Dy
                ' are set after it, because loadShp resets them to 1, and their new text fires
                ' TextChanged to recompute Nx and Ny.
                TxtEntrada.Text = arxml.getPath("dat")
                TxtShape.Text = arxml.getPath("shp")
                loadShp(TxtShape.Text)
                txtNoDeTormentas.Text = arxml.getValue("NTo")
                txtNoDeSimulaciones.Text = arxml.getValue("NSi")
                txtDx.Text = arxml.getValue("Dx")
                txtDy.Text = arxml.getValue("Dy")
                Me.Text = "WELTEZO - Lluvia NH | " & System.IO.Path.GetFileName(arch)

            Case ToolStripButton3.GetHashCode, AyudaToolStripMenuItem1.GetHashCode
                ' Opens the same topic that frmPpal_Load links to F1 help.
                Help.ShowHelp(Me, hp.HelpNamespace, HelpNavigator.TopicId, MyHeaderFile.Uso.ToString)

            Case ToolStripButton4.GetHashCode, AcercaDeWELTEZOLluviaToolStripMenuItem.GetHashCode
                My.Forms.AboutBox1.ShowDialog()
            ' End stops the program at once.
            Case SalirToolStripMenuItem.GetHashCode
                End
        End Select
    End Sub

End Class
