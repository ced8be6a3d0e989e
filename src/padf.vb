''' <summary>
''' Reads a text file of curves into a CurvasPADF. Each block opens with a line starting "=", then
''' three header lines that may set duracion, valorTR and valorCV, then two-number data lines up to
''' the next "=" line or end of file. A block whose duration and TR already appear is dropped, the
''' first one kept. Any error ends reading silently, and the curves collected so far are sorted and
''' returned.
''' </summary>
Public Class padf
    Public Function leePADF(ByVal fileName As String) As CurvasPADF
        Dim Continua As Boolean = True
        Dim curva As CurvaPADF
        Dim curvas As New CurvasPADF
        Try
            Using inputFile As New System.IO.StreamReader(fileName)
                Dim linea As String = ""
                Dim datosLinea() As String, datosLinea1() As String
                Dim i As Integer
                ' Leo una línea con la palabra clave =Duración
                linea = inputFile.ReadLine
                Do
                    ' Creo un nuevo objeto PADF
                    curva = New CurvaPADF
                    i = 0
                    ' A first line not starting with "=" skips the header and is itself lost,
                    ' since the next ReadLine overwrites it; later blocks always enter here
                    ' because the data loop stops only on "=" or end of file.
                    If linea.StartsWith("=") Then
                        i = 1
                        ' Leo la siguiente una línea con la duración
                        Do
                            linea = inputFile.ReadLine
                            If linea.StartsWith("Duracion: ") Then
                                ' The prefix lengths 10, 4 and 8 drop the labels, so "TR: 50"
                                ' gives 50; exactly three lines are read whatever they hold.
                                curva.duracion = Double.Parse(linea.Substring(10))
                            End If
                            If linea.StartsWith("TR: ") Then
                                curva.valorTR = Double.Parse(linea.Substring(4))
                            End If
                            If linea.StartsWith("CV(TR): ") Then
                                curva.valorCV = Double.Parse(linea.Substring(8))
                            End If
                            i = i + 1
                        Loop While i <= 3
                    End If
                    'Leo las siguiente líneas hasta que encuentro el caracter '='
                    linea = inputFile.ReadLine
                    Do Until linea.StartsWith("=")
                        ' Space is tried before tab, and lines with neither, blank ones too, are
                        ' skipped. Repeated separators count as one; only the first two fields are
                        ' read.
                        If linea.Contains(" ") Then
                            datosLinea = linea.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
                            curva.addValor(Double.Parse(datosLinea(0)), Double.Parse(datosLinea(1)), 0)
                        ElseIf linea.Contains(ControlChars.Tab) Then
                            datosLinea1 = linea.Split(New Char() {ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
                            curva.addValor(Double.Parse(datosLinea1(0)), Double.Parse(datosLinea1(1)), 0)
                        End If
                        linea = inputFile.ReadLine
                        ' End of file ends the outer loop after this curve is stored; a file
                        ' ending inside the header instead fails on a null line and is caught.
                        If linea Is Nothing Then
                            Continua = False
                            Exit Do
                        End If
                    Loop
                    If curvas.getCount = 0 Then
                        curvas.add(curva)
                    Else
                        If curvas.buscaDTR(curva.duracion, curva.valorTR) = -1 Then
                            curvas.add(curva)
                        End If
                    End If
                Loop While Continua
            End Using
        Catch ex As Exception
        End Try
        curvas.ordena()
        Return curvas
    End Function
End Class
