' Stand-in for the outside library WELTEZO.FileTypes: the writer of .ame hazard files, in a plain
' text format of our own, numbers in the invariant culture:
'   AME
'   Amenaza <tipo>, Distribucion <distribucion>, Variable <variable>, one a line
'   Intensidades <n>, Momentos <m>, one a line
'   Abstract, CreationDate, Organization, EastBound, WestBound, SouthBound, NorthBound, Url:
'     one a line, name and value, line breaks in a value written as \n
'   then for each scenario:
'   Escenario <nombre>
'   Frecuencia <frecuencia>
'   and for each of its grids (intensity i, moment j):
'   Grid <i> <j> <nx> <ny> <xmin> <xmax> <ymin> <ymax> <zlo> <zhi>
'   ny lines of nx values, from row 1 (ymin) up
Imports System.Globalization
Imports System.IO
Imports WELTEZO.FileTypes.Enumeraciones
Imports WELTEZO.HazardGrid

Namespace WELTEZO.FileTypes
    Public Class AMENormal
        Private tipo As TipoAmenaza
        Private nIntensidades, nMomentos As Integer
        Private distribucion As TipoDistribucion
        Private variable As TipoVariable
        Private metadatos As MetadatosCAPRA.MetaDatosCAPRA
        Private salida As StreamWriter

        Public Sub New(ByVal tipo As TipoAmenaza, ByVal nIntensidades As Short, ByVal nMomentos As Short, ByVal distribucion As TipoDistribucion, ByVal variable As TipoVariable, ByVal metadatos As MetadatosCAPRA.MetaDatosCAPRA)
            Me.tipo = tipo
            Me.nIntensidades = nIntensidades
            Me.nMomentos = nMomentos
            Me.distribucion = distribucion
            Me.variable = variable
            Me.metadatos = metadatos
        End Sub

        Public Sub OpenWrite(ByVal archivo As String)
            salida = New StreamWriter(archivo)
            salida.WriteLine("AME")
            salida.WriteLine("Amenaza " & tipo.ToString)
            salida.WriteLine("Distribucion " & distribucion.ToString)
            salida.WriteLine("Variable " & variable.ToString)
            salida.WriteLine("Intensidades " & nIntensidades)
            salida.WriteLine("Momentos " & nMomentos)
            For Each p As Reflection.PropertyInfo In GetType(MetadatosCAPRA.MetaDatosCAPRA).GetProperties
                salida.WriteLine(p.Name & " " & Convert.ToString(p.GetValue(metadatos), CultureInfo.InvariantCulture).Replace(vbCrLf, "\n").Replace(vbLf, "\n"))
            Next
        End Sub

        Public Sub AddScenario(ByVal esc As EscenarioNormal)
            salida.WriteLine("Escenario " & esc.Nombre)
            salida.WriteLine("Frecuencia " & Texto(esc.Frecuencia))
            For i As Integer = 1 To nIntensidades
                For j As Integer = 1 To nMomentos
                    Dim g As ModGRN = esc.mvarGrids(i, j)
                    salida.WriteLine(String.Join(" ", "Grid", i, j, g.Nx, g.Ny, Texto(g.Xmin), Texto(g.Xmax), Texto(g.Ymin), Texto(g.Ymax), Texto(g.Zlo), Texto(g.Zhi)))
                    For fila As Integer = 1 To g.Ny
                        Dim valores(g.Nx - 1) As String
                        For col As Integer = 1 To g.Nx
                            valores(col - 1) = Texto(g.GetZ(col, fila))
                        Next
                        salida.WriteLine(String.Join(" ", valores))
                    Next
                Next
            Next
        End Sub

        Public Sub Close()
            salida.Close()
        End Sub

        ' Round-trip form, so that the values read back as written.
        Private Shared Function Texto(ByVal valor As Double) As String
            Return valor.ToString("R", CultureInfo.InvariantCulture)
        End Function
    End Class
End Namespace
