''' <summary>
''' Excel is driven through late-bound Object references. The constants below repeat the Excel
''' enumeration values so they can be used without a type library.
''' </summary>
Module Variables_Excel

#Region "Objetos para la hoja de calculo Excel"
    Public xlsExcel As Object
    Public xlsLibro As Object
    Public xlsHoja As Object
    Public xlsHoja1 As Object
    Public xlsHoja2 As Object
    '   Colores
    Public Const COLOR_1 = 1
    ''' <summary>
    ''' The small values are ColorIndex palette positions. COLOR_GRIS_O and COLOR_16 are the same
    ''' entry.
    ''' </summary>
    Public Const COLOR_2 = 2
    Public Const COLOR_15 = 15
    Public Const COLOR_16 = 16
    Public Const COLOR_23 = 23
    Public Const COLOR_32 = 32
    Public Const COLOR_41 = 41
    Public Const COLOR_34 = 34
    Public Const COLOR_37 = 37
    Public Const COLOR_MORADO = 47
    Public Const COLOR_GRIS_O = 16
    Public Const COLOR_ROJO = 3
    '   Colores Excel
    Public Const COLOR_AZUL_OP_OSCURO = -4165632
    Public Const COLOR_AZUL_OP_CLARO = -1003520
    Public Const xlThemeColorLight2 = 4

    '   Impresion
    Public Const xlPortrait = 1
    Public Const xlLandscape = 2

    '   Tipo de Libro

    Public Const xlExcel8 = 56 ' resultado = .XLS (Excel 97-2003)
    Public Const xlOpenXMLWorkbook = 51 ' resultado = .XLSX
    Public Const xlsx As Short = 51 'Excel 2007
    Public Const xlsm As Short = 52 'Excel 2008-2010
    Public Const xlsb As Short = 50
    Public Const xls As Short = 56

    '   Alineacion horizontal
    Public Const xlToLeft = -4159

    '   Bordes
    Public Const xlDiagonalDown = 5
    Public Const xlDiagonalUp = 6
    '   Estilo linea bordes
    Public Const xlNone = -4142
    Public Const xlEdgeLeft = 7
    Public Const xlContinuous = 1
    Public Const xlThin = 2
    Public Const xlMedium = -4138
    Public Const xlHairline = 1
    Public Const xlEdgeTop = 8
    Public Const xlEdgeBottom = 9
    Public Const xlEdgeRight = 10
    Public Const xlInsideVertical = 11
    Public Const xlInsideHorizontal = 12
    '   Tipo Sombreado Celdas
    Public Const xlSolid = 1
    
    '   Estilo subrayado de texto
    Public Const xlUnderlineStyleNone = -4142

    '   Color tema texto
    Public Const xlThemeColorLight1 = 2
    '   Font theme coomplex script
    Public Const xlThemeFontNone = 0
    '   Txt automatico c/a automatico
    Public Const xlAutomatic = -4105
    '   Alineación vertical texto
    Public Const xlCenter = -4108
    Public Const xlBottom = -4107

    '   Origen filtro
    Public Const xlContext = -5002

    Public MSWord As Object
#End Region


End Module
