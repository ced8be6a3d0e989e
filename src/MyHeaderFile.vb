''' <summary>
''' Integer identifiers numbered consecutively from 1000. The next free value is 1016.
''' </summary>
Public Class MyHeaderFile
    ' Main
    Public Const Uso As Integer = 1000
    ''' <summary>
    ''' Const values are copied into each caller at compile time, so renumbering one here needs a
    ''' rebuild of every assembly that uses it.
    ''' </summary>
    Public Const Intro As Integer = 1001
    Public Const Capra As Integer = 1002
    Public Const Links As Integer = 1003
    Public Const Quien As Integer = 1004
    Public Const Evaluacion As Integer = 1005
    Public Const Analisis As Integer = 1006
    Public Const ModelosEstadisticos As Integer = 1007
    Public Const Modelacion As Integer = 1008
    Public Const ModelacionHidraulica As Integer = 1009
    Public Const Modelos As Integer = 1010
    Public Const ModelosHerramientas As Integer = 1011
    Public Const ModeloAnalitico As Integer = 1012
    Public Const ModeloEspecifico As Integer = 1013
    Public Const InformacionReq As Integer = 1014
    ''' <summary>
    ''' Nothing here checks for duplicate numbers, so two constants sharing a value still compile.
    ''' </summary>
    Public Const EstimacionCV As Integer = 1015
End Class
