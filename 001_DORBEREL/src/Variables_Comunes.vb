''' <summary>
''' Shared, module-wide state and codes used by every screen: server and drive names, relative
''' working paths, the working mode, the Windows and application user, sport, competition, phase and
''' state codes, round titles, and lookup arrays. The fields start empty and are filled at run time
''' by whatever code uses them. Codes are plain numbers compared against database columns such as
''' idDeporte, and the arrays are indexed directly by those codes. No method here sets any value, so
''' callers must load the values before reading them.
''' </summary>
Module Variables_Comunes

#Region "Conectar MySQL"
    Public sql As String
    ''' <summary>
    ''' Cargar_Tablas_Combo and Cargar_Localidades each declare a local variable with this same
    ''' name, which hides this field, so those loaders never read or change it.
    ''' </summary>
    Public odbcAdapter As System.Data.Odbc.OdbcDataAdapter
    Public Unidad_Servidor As String
    Public Maquina_Servidor As String
    Public Maquina_Transmisor As String
    Public Unidad_Cronicas As String
#End Region

#Region "Directorios de trabajo"
    Public DirectorioOnline As String
    ''' <summary>
    ''' These are relative paths that begin and end with a backslash, so a root goes in front and a
    ''' file name after. For example DIR_CONFIG &amp; FICHERO_CONFIG gives
    ''' \Drasara\Config\CFG_MYSQL_CONNECTION.Xml. DIR_DRASARA and DIRECTORIO_BASES hold the same
    ''' path.
    ''' </summary>
    Public Const DIRECTORIO_ONLINE = "\Drasara\Online\"
    Public Const DIR_DRASARA = "\Drasara\BasesDatos\"
    Public Const DIRECTORIO_BASES = "\Drasara\BasesDatos\"
    Public Const DIRECTORIO_CMP = "\Drasara\CMP\"
    Public Const DIRECTORIO_FLASH = "\Drasara\Flash\"
    Public Const DIR_CONFIG = "\Drasara\Config\"
    Public Const FICHERO_CONFIG = "CFG_MYSQL_CONNECTION.Xml"
#End Region

#Region "Modo trabajo FUNCIONAMIENTO GENERAL"
    ''' <summary>
    ''' Meant to hold one of the two constants just below, 1 for local or 2 for server; nothing here
    ''' checks that it does.
    ''' </summary>
    Public iModoTrabajo As Short
    Public Const MODO_TRABAJO_EN_LOCAL As Short = 1
    Public Const MODO_TRABAJO_EN_SERVIDOR As Short = 2
#End Region

#Region "Nombre usuario de windows"
    Public Usuario_Win As String
    Public Maquina As String
#End Region

#Region "Control de instancia 1 app en ejecucion"
    Public bActivate As Boolean
    Public bActivateMain As Boolean
#End Region

#Region "Datos de usuario de la aplicacion - tabla USUARIOS"
    Public Nivel_Usuario As Short
    Public Nid_Usuario As String
    Public Nom_Usuario As String
    Public Pwd_Usuario As String
    Public User_MySQL As String
#End Region

    Public SiNo As Integer
    Public DirApp As String
    Public Maquina_Origen_Pgm As String
    Public Maquina_Destino_Pgm As String
    Public Path_Arranque_Pgm As String
    Public RetVal As Integer
    Public sOrigen As String
    Public sDestino As String
    Public sArranque As String
    Public idProceso As Integer

#Region "Codigos deporte - campo IdDeporte en las tablas gs_..."
    ''' <summary>
    ''' Most codes follow one pattern: the men's code plus 100 gives the women's code and plus 200
    ''' the mixed one. For example, tennis is 12, 112 and 212, and padel is 72, 172 and 272.
    ''' Cargar_Tablas_Combo filters with idDeporte IN (0, code), so table rows stored with code 0
    ''' show up for every sport.
    ''' </summary>
    Public Const DEP_MULTI = 999
    Public Const DEP_FUT_MAS = 1
    Public Const DEP_FUT_FEM = 101
    Public Const DEP_TENIS_MAS = 12
    Public Const DEP_TENIS_FEM = 112
    Public Const DEP_TENIS_MIX = 212
    Public Const DEP_TENISMESA_MAS = 45
    Public Const DEP_TENISMESA_FEM = 145
    Public Const DEP_TENISMESA_MIX = 245
    Public Const DEP_BAD_MAS = 19
    Public Const DEP_BAD_FEM = 119
    Public Const DEP_BAD_MIX = 219
    Public Const DEP_GOLF_MAS = 14
    Public Const DEP_GOLF_FEM = 114
    Public Const DEP_ATL_MAS = 13
    Public Const DEP_ATL_FEM = 113
    ''' <summary>
    ''' Codes 11, 111 and 211 use the same +100 and +200 steps, so the offset alone does not tell
    ''' whether a code means women's or mixed.
    ''' </summary>
    Public Const DEP_AUT = 11
    Public Const DEP_RALLY = 111
    Public Const DEP_DAKAR = 211
    Public Const DEP_FUT_JUV_MAS = 16
    Public Const DEP_FUT_JUV_FEM = 116
    Public Const DEP_MOT = 10
    Public Const DEP_CIC_MAS = 9
    Public Const DEP_CIC_FEM = 109
    Public Const DEP_FS_MAS = 2
    Public Const DEP_FS_FEM = 102
    Public Const DEP_BC_MAS = 3
    Public Const DEP_BC_FEM = 103
    Public Const DEP_BC_SRUEDAS = 15
    Public Const DEP_BM_MAS = 4
    Public Const DEP_BM_FEM = 104
    Public Const DEP_VOLEY_MAS = 5
    Public Const DEP_VOLEY_FEM = 105
    Public Const DEP_RUGBY_MAS = 6
    Public Const DEP_RUGBY_FEM = 106
    Public Const DEP_HOCKEYH_MAS = 7
    Public Const DEP_HOCKEYH_FEM = 107
    Public Const DEP_HOCKEYP_MAS = 8
    Public Const DEP_HOCKEYP_FEM = 108
    Public Const DEP_WPOLO_MAS = 17
    Public Const DEP_WPOLO_FEM = 117
    Public Const DEP_PLAYA_MAS = 18
    Public Const DEP_PLAYA_FEM = 118
    Public Const DEP_BEISBOL_MAS = 20
    Public Const DEP_BEISBOL_FEM = 120
    Public Const DEP_SOFTBOL_MAS = 43
    Public Const DEP_SOFTBOL_FEM = 143
    Public Const DEP_HHIELO_MAS = 50
    Public Const DEP_HHIELO_FEM = 150
    Public Const DEP_FA_MAS = 51
    Public Const DEP_FA_FEM = 151
    Public Const DEP_PADEL_MAS = 72
    Public Const DEP_PADEL_FEM = 172
    Public Const DEP_PADEL_MIX = 272
    Public Const DEP_FUT_PLAYA_MAS = 73
    Public Const DEP_FUT_PLAYA_FEM = 173
#End Region

#Region "Opciones tipo competición"
    Public iTipoCompe As Short
    ''' <summary>
    ''' These constants have no declared type, so they are Integer, while iTipoCompe is Short. Every
    ''' value fits. There is no code 9.
    ''' </summary>
    Public Const TIPO_LIGA = 1
    Public Const TIPO_ELIMINATORIAS = 2
    Public Const TIPO_AMISTOSOS = 3
    Public Const TIPO_NBA = 4
    Public Const TIPO_FECHAS = 5
    Public Const TIPO_PLAYOFF = 6
    Public Const TIPO_ETAPAS = 7
    Public Const TIPO_RANKING = 8
    Public Const TIPO_QUINIELA = 10
    Public Const TIPO_COPADAVIS = 11
#End Region

#Region "Opciones tipo fases"
    '   Elim. 1 Partido
    '       1 Partido
    '       Resto de partidos con avance
    Public iTipoFase As Short
    ''' <summary>
    ''' Only 1, 2, 3 and 6 are defined. The playoff phase reuses 6, the same number as the
    ''' TIPO_PLAYOFF competition type.
    ''' </summary>
    Public Const TIPO_FASE_ELIMINATORIAS_1P = 1
    '   Elim. 2 Partidos
    '       2 Partido
    '       Resto de partidos con avance
    Public Const TIPO_FASE_ELIMINATORIAS_2P = 2
    '   Con Clasificacion inicial
    Public Const TIPO_FASE_LIGA = 3
    '   Playoff
    Public Const TIPO_FASE_PLAYOFF = 6
#End Region

#Region "Numero FASES - Numero CLASI."
    Public iNumeroFases As Short
    Public iNumeroClasi As Short
#End Region

#Region "Titulos FASES"
    '       Todos los 1 partido eliminatorio_ida_vuelta
    Public Const TEXT_PRELIMINAR = "1ª Ronda"
    ''' <summary>
    ''' Go by the text, not the name: every round before Octavos is shown as a numbered round, so
    ''' TEXT_256AVOS displays as the second round.
    ''' </summary>
    Public Const TEXT_256AVOS = "2ª Ronda"
    Public Const TEXT_128AVOS = "3ª Ronda"
    Public Const TEXT_SESENTAICUATROAVOS = "4ª Ronda"
    Public Const TEXT_TREINTAIDOSAVOS = "5ª Ronda"
    Public Const TEXT_DIECISEISAVOS = "6ª Ronda"
    Public Const TEXT_OCTAVOS = "Octavos"
    Public Const TEXT_CUARTOS = "Cuartos"
    Public Const TEXT_SEMIFINALES = "Semifinales"
    Public Const TEXT_FINAL = "Final"
    Public Const TEXT_CONSOLACION = "Consolacion"
    Public Const TEXT_IDA = "Ida"
    Public Const TEXT_VUELTA = "Vuelta"
#End Region

#Region "Arranque programa en linea de comandos (Crono)"
    Public LineaComandos As String
#End Region

#Region "Fecha del Sistema"
    Public sFechaHoy As String
#End Region

#Region "Codigo y nombre del deporte a tratar"
    Public CodigoDeporte As Short
    Public NombreDeporte As String
#End Region

#Region "Estados de la competicion"
    ''' <summary>
    ''' The three states are 0, 7 and 100, and all of them are valid indexes into Array_Estados,
    ''' whose upper bound is 101.
    ''' </summary>
    Public Const ESTADO_COMPE_NO_FINALIZADO As Short = 0
    Public Const ESTADO_COMPE_SI_FINALIZADO As Short = 7
    Public Const ESTADO_COMPE_ANULADO As Short = 100

#End Region

#Region "Estructura de deportes"
    Public Structure tDep
        Public sDes As String
        Public sSig As String
    End Structure
    ''' <summary>
    ''' The upper bound 999 gives 1000 entries, indexes 0 to 999, so any sport code can be used
    ''' directly as an index, up to DEP_MULTI at 999.
    ''' </summary>
    Public Array_Deportes(999) As tDep
#End Region

#Region "Array Titulos FASES"
    ''' <summary>
    ''' The upper bound 10 gives eleven titles, indexes 0 to 10.
    ''' </summary>
    Public Array_Titulos_Fases(10) As String
#End Region

#Region "Array Estados"
    Public Array_Estados(101) As String
#End Region

#Region "Objeto Word"
    Public T_LETRAS As Object
    Public T_MESES As Object
#End Region

End Module
