''' <summary>
''' Holds the program's shared state in one module, so every form and routine reads and writes the
''' same single copy of each member. It mixes three kinds of member. The first is fixed codes: sport
''' codes, competition and phase types, grid column indexes, and option codes for the
''' iProcedencia-style variables. The second is fields set at run time, such as drive and machine
''' strings, user data, selected rows and references to open forms. The third is three small
''' structures for mail settings, referee entries and sport entries. Initializers such as the New
''' cell styles and the tooltip run once, when the module is first used. Nothing here is reset, so a
''' value one form sets stays visible to the next reader until someone overwrites it.
''' </summary>
Module varibles_Publices

    ':::GENERALES
    Public Declare Function GetVolumeInformation Lib "Kernel32" Alias "GetVolumeInformationA" (ByVal lpRootPathName As String, ByVal lpVolumeNameBuffer As String, ByVal nVolumeNameSize As Long, ByVal lpVolumeSerialNumber As Long, ByVal lpMaximumComponentLength As Long, ByVal lpFileSystemFlags As Long, ByVal lpFileSystemNameBuffer As String, ByVal nFileSystemNameSize As Long) As Long
    Public bX64 As Boolean
    Public LineaComandos As String

    ':::BASES DE DATOS
    Public Const DIR_DRASARA As String = "\Drasara\BasesDatos\"
    Public Const DIR_DRASARA_FLASH As String = "\Drasara\Flash\"
    Public Const DIR_DRASARA_ONLINE As String = "\Drasara\Online\"

    ':::MYSQL
    Public sql As String
    Public Const PWD_ESTADISTICAS As Integer = 1
    Public Const PWD_DRASARA As Integer = 2
    Public Const PWD_HISTORICO As Integer = 3
    ''' <summary>
    ''' One adapter shared by the whole program, so the next routine that uses it sees whatever
    ''' command and connection were assigned to it last.
    ''' </summary>
    Public odbcAdapter As Odbc.OdbcDataAdapter
    Public Unidad_Servidor As String
    Public Unidad_Replicas As String
    Public Maquina_Servidor As String
    Public Maquina_Replicas As String
    Public Unidad_OnLine As String
    Public DirectorioOnline As String
    ''' <summary>
    ''' Each path starts and ends with a backslash, so it sits between a drive and a file name: "D:"
    ''' &amp; DIRECTORIO_BASES &amp; "x.txt" gives "D:\Drasara\BasesDatos\x.txt". These three
    ''' strings equal DIR_DRASARA_ONLINE, DIR_DRASARA and DIR_DRASARA_FLASH above. A path change
    ''' therefore has to be made under both names, or code using different names will disagree.
    ''' </summary>
    Public Const DIRECTORIO_ONLINE As String = "\Drasara\Online\"
    Public Const DIRECTORIO_BASES As String = "\Drasara\BasesDatos\"
    Public Const DIRECTORIO_FLASH As String = "\Drasara\Flash\"
    Public Const DIR_CONFIG As String = "\Drasara\Config\"
    ''' <summary>
    ''' Has no leading backslash, so it can be joined straight after DIR_CONFIG, which ends with
    ''' one: DIR_CONFIG &amp; FICHERO_CONFIG gives "\Drasara\Config\CFG_MYSQL_CONNECTION.Xml".
    ''' </summary>
    Public Const FICHERO_CONFIG As String = "CFG_MYSQL_CONNECTION.Xml"
    Public Unidad_Servidor_Disco As String
    ''' <summary>
    ''' Unlike the other paths this is lower case. Windows paths ignore case, so it still points
    ''' into the same \Drasara tree.
    ''' </summary>
    Public Const DIRECTORIO_SFTP_KEYS As String = "\drasara\keys\"

    ''' <summary>
    ''' Meant to hold MODO_TRABAJO_EN_LOCAL (1) or MODO_TRABAJO_EN_SERVIDOR (2). As a Short field it
    ''' starts at 0, which is neither mode, until something assigns it.
    ''' </summary>
    Public iModoTrabajo As Short
    Public Const MODO_TRABAJO_EN_LOCAL As Short = 1
    Public Const MODO_TRABAJO_EN_SERVIDOR As Short = 2

    ':::VARIBLES USUARIOS
    Public Usuario_Win As String
    Public Maquina As String
    Public bActivate As Boolean
    Public bActivateMain As Boolean
    Public bDeportes As Boolean
    Public sDescri_ACTIVA As String
    Public sCompe_ACTIVA As String
    Public iCompe_ACTIVA As Integer
    Public idCalTV As Long
    Public Nivel_Usuario As Short
    Public Nid_Usuario As String
    Public Nom_Usuario As String
    Public Pwd_Usuario As String
    Public User_MySQL As String
    Public sFechaHoy As String
    Public CodigoDeporte As Integer
    Public NombreDeporte As String
    Public CodigoDeporteSER As Integer
    Public NombreDeporteSER As String
    ''' <summary>
    ''' Declared As Object with no initializer, so it is Nothing until assigned, and any member
    ''' access on it is late-bound.
    ''' </summary>
    Public T_LETRAS As Object
    ''' <summary>
    ''' Bounds 0 to 999 give 1000 tDep slots, so every sport code in the DEPORTES block, up to
    ''' DEP_MULTI (999), is a valid index number. Each slot starts with both strings set to Nothing.
    ''' </summary>
    Public Array_Deportes(999) As tDep
    ''' <summary>
    ''' Upper bound 110 gives 111 String slots, indexes 0 to 110, all Nothing until filled.
    ''' </summary>
    Public T_LETRAS_NUM(110) As String

    '::::COLOREAR GRIDS
    Public amarillo_CellStyle As New DataGridViewCellStyle
    Public gris_CellStyle As New DataGridViewCellStyle
    Public blanco_CellStyle As New DataGridViewCellStyle
    Public rojo_CellStyle As New DataGridViewCellStyle
    ''' <summary>
    ''' These styles, like amarillo_CellStyle above, are created once when the module is first used,
    ''' and the same instances are handed to every caller that reads these fields.
    ''' </summary>
    Public plata_CellStyle As New DataGridViewCellStyle

    ':::Mostrar datos ayuda..
    Public frmMenuActivo As Form

    '::::VARIBLES FRMEQUIPAC
    Public iProcedencia As Short
    ''' <summary>
    ''' Values for iProcedencia are 1 to 11 with no repeats, plus 109. EQUIPOS_EQUIPACION takes 7
    ''' out of declaration order, and a Short left at 0 matches none of them.
    ''' </summary>
    Public Const OPC_FORM_MDI As Short = 1
    Public Const OPC_FORM_CHILD As Short = 2
    Public Const OPC_FORM_MENU As Short = 3
    Public Const OPC_FORM_EQUIPOS As Short = 4
    Public Const OPC_FORM_EQUIPOS_EQUIPACION As Short = 7
    Public Const OPC_FORM_JUGADORES_EQUIPO As Short = 5
    Public Const OPC_FORM_JUGADORES_BUSCAR As Short = 6
    Public Const OPC_FORM_JUGADORES_SELECCION As Short = 8
    Public Const OPC_FORM_JUGADORES_MOTOR As Short = 9
    Public Const OPC_FORM_JUGADORES_MOTOR_COMPE As Short = 109
    Public Const OPC_FORM_COMPE_FECHAS As Short = 10
    Public Const OPC_FORM_COMPE_IDOPTA As Short = 11
    ''' <summary>
    ''' OPC_BBDD_GRAL and OPC_BBDD_COMP reuse 10 and 11, the same numbers as OPC_FORM_COMPE_FECHAS
    ''' and OPC_FORM_COMPE_IDOPTA. The variable that holds a value, not the number itself, is what
    ''' separates the two groups.
    ''' </summary>
    Public Const OPC_BBDD_GRAL As Integer = 10
    Public Const OPC_BBDD_COMP As Integer = 11
    Public sTextoAyuda As String

    '::::VARIBLES SERVICIOS
    Public iProcedenciaSER As Short

    ''' <summary>
    ''' Consecutive codes 1 to 8 with no gaps. A Short left at its default of 0 matches none of
    ''' them.
    ''' </summary>
    Public Const OPC_SERVICIOS_CONSULTA_SERVICIOS As Short = 1
    Public Const OPC_SERVICIOS_CONSULTA_SER_MENU As Short = 2
    Public Const OPC_SERVICIOS_CONSULTA_SERVICIOS_DUPLICADOS As Short = 3
    Public Const OPC_SERVICIOS_CONSULTA_CLIENTES_SIN_SERVICIOS As Short = 4
    Public Const OPC_SERVICIOS_CONSULTA_SERVICIOS_SIN_CLIENTES As Short = 5
    Public Const OPC_SERVICIOS_CONSULTA_SERVICIOS_SIN_COMPETICION As Short = 6
    Public Const OPC_SERVICIOS_CONSULTA_COMPECION_SIN_SERVICIOS As Short = 7
    Public Const OPC_SERVICIOS_BORRAR_SERVICIOS_FUTBOL_CLIENTE As Short = 8

    '::::VARIBLES FRMCAMBIO
    Public iProcedenciaCAMBIO As Short
    ''' <summary>
    ''' These codes are 1 to 3, while the TIPO_CAMBIO codes below start at 21, so the two sets never
    ''' share a value.
    ''' </summary>
    Public Const OPC_PROCEDE_JUGADORES As Short = 1
    Public Const OPC_PROCEDE_SELECCIONES As Short = 2
    Public Const OPC_PROCEDE_MOTOR As Short = 3
    ''' <summary>
    ''' iTipoCambio is a Short but the TIPO_CAMBIO constants are Integer. Their values 21 to 24 fit
    ''' in a Short, so assigning one converts without loss.
    ''' </summary>
    Public iTipoCambio As Short
    Public Const TIPO_CAMBIO_FECHAS As Integer = 21
    Public Const TIPO_CAMBIO_VUELTA As Integer = 22
    Public Const TIPO_CAMBIO_DUPLICAR As Integer = 23
    Public Const TIPO_CAMBIO_JORNADA As Integer = 24
    Public iRowCambio As Short

    '::::VARIBLES FRMSINO
    Public SiNo As Integer

    '::::VARIBLES FRMEQUIPABILDE
    Public iRowCompeFas As Short
    Public iRowEquipo As Short
    Public iRowDep As Short

    '::::VARIBLES FORM DAVIS
    Public iFase_Davis As Short
    Public sPaisL_Davis As String
    Public sPaisV_Davis As String
    Public sPaisL_Davis_OK As String
    Public sPaisV_Davis_OK As String
    Public sEquipoL_Davis As String
    Public sEquipoV_Davis As String
    Public iCodigoL_Davis As Integer
    Public iCodigoV_Davis As Integer
    Public idCal_Davis As Integer
    Public iOrden_Davis As Integer
    Public iIdCalPru As Integer
    Public sPais_Estadio_Davis As String
    Public iRowPartido As Short
    Public iRowProducto As Short
    Public iAge As Short
    Public iClf As Short
    Public iRes As Short
    Public iCrr As Short
    Public bBuscar As Boolean

    ':::DEPORTES
    Public Const DEP_MULTI As Integer = 999
    ''' <summary>
    ''' Every _FEM code is its _MAS code plus 100, and every _MIX code is the _MAS code plus 200;
    ''' for example, padel is 72, 172 and 272. DEP_RALLY (111) and DEP_DAKAR (211) sit at the same
    ''' offsets from DEP_AUT (11). DEP_MOT (10) and DEP_BC_SRUEDAS (15) have no partner. Code Mod
    ''' 100 gives the shared base for paired codes, but DEP_MULTI (999) Mod 100 is 99, which no base
    ''' uses.
    ''' </summary>
    Public Const DEP_FUT_MAS As Integer = 1
    Public Const DEP_FUT_FEM As Integer = 101
    Public Const DEP_TENIS_MAS As Integer = 12
    Public Const DEP_TENIS_FEM As Integer = 112
    Public Const DEP_TENIS_MIX As Integer = 212
    Public Const DEP_TENISMESA_MAS As Integer = 45
    Public Const DEP_TENISMESA_FEM As Integer = 145
    Public Const DEP_TENISMESA_MIX As Integer = 245
    Public Const DEP_BAD_MAS As Integer = 19
    Public Const DEP_BAD_FEM As Integer = 119
    Public Const DEP_BAD_MIX As Integer = 219
    Public Const DEP_GOLF_MAS As Integer = 14
    Public Const DEP_GOLF_FEM As Integer = 114
    Public Const DEP_ATL_MAS As Integer = 13
    Public Const DEP_ATL_FEM As Integer = 113
    Public Const DEP_AUT As Integer = 11
    Public Const DEP_RALLY As Integer = 111
    Public Const DEP_DAKAR As Integer = 211
    Public Const DEP_FUT_JUV_MAS As Integer = 16
    Public Const DEP_FUT_JUV_FEM As Integer = 116
    Public Const DEP_MOT As Integer = 10
    Public Const DEP_CIC_MAS As Integer = 9
    Public Const DEP_CIC_FEM As Integer = 109
    Public Const DEP_FS_MAS As Integer = 2
    Public Const DEP_FS_FEM As Integer = 102
    Public Const DEP_BC_MAS As Integer = 3
    Public Const DEP_BC_FEM As Integer = 103
    Public Const DEP_BC_SRUEDAS As Integer = 15
    Public Const DEP_BM_MAS As Integer = 4
    Public Const DEP_BM_FEM As Integer = 104
    Public Const DEP_VOLEY_MAS As Integer = 5
    Public Const DEP_VOLEY_FEM As Integer = 105
    Public Const DEP_RUGBY_MAS As Integer = 6
    Public Const DEP_RUGBY_FEM As Integer = 106
    Public Const DEP_RUGBY7_MAS As Integer = 74
    Public Const DEP_RUGBY7_FEM As Integer = 174
    Public Const DEP_HOCKEYH_MAS As Integer = 7
    Public Const DEP_HOCKEYH_FEM As Integer = 107
    Public Const DEP_HOCKEYP_MAS As Integer = 8
    Public Const DEP_HOCKEYP_FEM As Integer = 108
    Public Const DEP_WPOLO_MAS As Integer = 17
    Public Const DEP_WPOLO_FEM As Integer = 117
    Public Const DEP_PLAYA_MAS As Integer = 18
    Public Const DEP_PLAYA_FEM As Integer = 118
    Public Const DEP_BEISBOL_MAS As Integer = 20
    Public Const DEP_BEISBOL_FEM As Integer = 120
    Public Const DEP_SOFTBOL_MAS As Integer = 43
    Public Const DEP_SOFTBOL_FEM As Integer = 143
    Public Const DEP_HHIELO_MAS As Integer = 50
    Public Const DEP_HHIELO_FEM As Integer = 150
    Public Const DEP_FA_MAS As Integer = 51
    Public Const DEP_FA_FEM As Integer = 151
    Public Const DEP_PADEL_MAS As Integer = 72
    Public Const DEP_PADEL_FEM As Integer = 172
    Public Const DEP_PADEL_MIX As Integer = 272
    Public Const DEP_FUT_PLAYA_MAS As Integer = 73
    Public Const DEP_FUT_PLAYA_FEM As Integer = 173
    Public Const DEP_BOX_MAS As Integer = 21
    Public Const DEP_BOX_FEM As Integer = 121
    Public Const DEP_JUD_MAS As Integer = 33
    Public Const DEP_JUD_FEM As Integer = 133
    Public Const DEP_CBM_MAS As Integer = 22
    Public Const DEP_CBM_FEM As Integer = 122
    Public Const DEP_CMO_MAS As Integer = 23
    Public Const DEP_CMO_FEM As Integer = 123
    Public Const DEP_CPI_MAS As Integer = 24
    Public Const DEP_CPI_FEM As Integer = 124
    Public Const DEP_ESG_MAS As Integer = 25
    Public Const DEP_ESG_FEM As Integer = 125
    Public Const DEP_ALT_MAS As Integer = 29
    Public Const DEP_ALT_FEM As Integer = 129
    Public Const DEP_HCO_MAS As Integer = 31
    Public Const DEP_HCO_FEM As Integer = 131
    Public Const DEP_HSA_MAS As Integer = 32
    Public Const DEP_HSA_FEM As Integer = 132
    Public Const DEP_HDO_MAS As Integer = 30
    Public Const DEP_HDO_FEM As Integer = 130
    Public Const DEP_LCH_GRECO_MAS As Integer = 34
    ''' <summary>
    ''' Spelled GRACO while its partner is GRECO, so a search for GRECO misses this constant. Its
    ''' value is still DEP_LCH_GRECO_MAS plus 100.
    ''' </summary>
    Public Const DEP_LCH_GRACO_FEM As Integer = 134
    Public Const DEP_LCH_LIBRE_MAS As Integer = 35
    Public Const DEP_LCH_LIBRE_FEM As Integer = 135
    Public Const DEP_NAT_MAS As Integer = 36
    Public Const DEP_NAT_FEM As Integer = 136
    Public Const DEP_NAT_AGUAS_AB_MAS As Integer = 52
    Public Const DEP_NAT_AGUAS_AB_FEM As Integer = 152
    Public Const DEP_NAT_SALTOS_MAS As Integer = 42
    Public Const DEP_NAT_SALTOS_FEM As Integer = 142
    Public Const DEP_NAT_SINC_MAS As Integer = 37
    Public Const DEP_NAT_SINC_FEM As Integer = 137
    Public Const DEP_PIR_MAS As Integer = 39
    Public Const DEP_PIR_FEM As Integer = 139
    Public Const DEP_PIR_AGUAS_BR_MAS As Integer = 40
    Public Const DEP_PIR_AGUAS_BR_FEM As Integer = 140
    Public Const DEP_REM_MAS As Integer = 41
    Public Const DEP_REM_FEM As Integer = 141
    Public Const DEP_TAE_MAS As Integer = 44
    Public Const DEP_TAE_FEM As Integer = 144
    Public Const DEP_TIR_ARCO_MAS As Integer = 46
    Public Const DEP_TIR_ARCO_FEM As Integer = 146
    Public Const DEP_TIR_OLIM_MAS As Integer = 47
    Public Const DEP_TIR_OLIM_FEM As Integer = 147
    Public Const DEP_TRI_MAS As Integer = 48
    Public Const DEP_TRI_FEM As Integer = 148
    Public Const DEP_VELA_MAS As Integer = 49
    Public Const DEP_VELA_FEM As Integer = 149
    ''' <summary>
    ''' TIPO_ values run 1 to 8, then 10 and 11; 9 is not assigned in this list. All of them fit the
    ''' Short iTipoCompe.
    ''' </summary>
    Public iTipoCompe As Short
    Public Const TIPO_LIGA As Integer = 1
    Public Const TIPO_ELIMINATORIAS As Integer = 2
    Public Const TIPO_AMISTOSOS As Integer = 3
    Public Const TIPO_NBA As Integer = 4
    Public Const TIPO_FECHAS As Integer = 5
    Public Const TIPO_PLAYOFF As Integer = 6
    Public Const TIPO_ETAPAS As Integer = 7
    Public Const TIPO_RANKING As Integer = 8
    Public Const TIPO_QUINIELA As Integer = 10
    Public Const TIPO_COPADAVIS As Integer = 11

    ':::FASES DE COMPETICION
    Public Const TIPO_FASE_ELIMINATORIAS_1P As Integer = 1
    Public Const TIPO_FASE_ELIMINATORIAS_2P As Integer = 2
    ''' <summary>
    ''' Phase types use 1, 2, 3 and 6. TIPO_FASE_PLAYOFF equals TIPO_PLAYOFF (6), but TIPO_FASE_LIGA
    ''' is 3 while TIPO_LIGA is 1. A competition type therefore cannot stand in for a phase type.
    ''' </summary>
    Public Const TIPO_FASE_LIGA As Integer = 3
    Public Const TIPO_FASE_PLAYOFF As Integer = 6

    ':::TIPOS COMPETICIONES
    Public Const TIPO_NACIONAL As Integer = 1
    Public Const TIPO_INTERNACIONAL As Integer = 2

    ':::TIPOS DOCUMENTADORES
    Public Const TIPO_DOC_SUPER As Integer = 99
    ''' <summary>
    ''' Besides TIPO_DOC_SUPER at 99, the codes run 1 to 4 without gaps, so a range test over 1 to 4
    ''' leaves SUPER out.
    ''' </summary>
    Public Const TIPO_DOC_ANALISTA As Integer = 1
    Public Const TIPO_DOC_REDACTOR As Integer = 2
    Public Const TIPO_DOC_ANALISTA_REDACTOR As Integer = 3
    Public Const TIPO_DOC_EXTERNO As Integer = 4

    ':::GESTION
    Public iTipoEquipos As Short
    ''' <summary>
    ''' Values 1 to 3 for a Short such as iTipoEquipos, whose default of 0 matches none of them.
    ''' </summary>
    Public Const TIPO_CLUBS As Short = 1
    Public Const TIPO_SELECCIONES As Short = 2
    Public Const TIPO_JUGADORES As Short = 3
    ''' <summary>
    ''' These have the same values as TIPO_DRASARA, TIPO_AGENCIA and TIPO_INFOAGENCIA below,
    ''' which are declared as Short. Keep both sets in step.
    ''' </summary>
    Public Const GESTION_DRASARA As Integer = 2
    Public Const GESTION_AGENCIA As Integer = 1
    Public Const GESTION_INFOAGENCIA As Integer = 0

    Public iJornadasCompe As Short
    Public iDivisionCompe As Short
    Public sFecIniCompe As Short
    Public sFecFinCompe As Short
    ''' <summary>
    ''' iTipoGestion starts at 0, which already equals TIPO_INFOAGENCIA. An unassigned value
    ''' therefore reads as that type rather than as none.
    ''' </summary>
    Public iTipoGestion As Short
    Public Const TIPO_DRASARA As Short = 2
    Public Const TIPO_AGENCIA As Short = 1
    Public Const TIPO_INFOAGENCIA As Short = 0
    Public iNumeroFases As Short
    Public iNumeroClasi As Short

    ':::FASES COMPE
    Public Const TEXT_PRELIMINAR_PRELIMINAR As String = "(No usar)Preliminar"
    ''' <summary>
    ''' The names follow draw sizes but the text is a round number: TEXT_PRELIMINAR shows "1ª Ronda"
    ''' and TEXT_DIECISEISAVOS shows "6ª Ronda". Name and text only match from TEXT_OCTAVOS onward,
    ''' so code should pick these by constant, not by the shown text.
    ''' </summary>
    Public Const TEXT_PRELIMINAR As String = "1ª Ronda"
    Public Const TEXT_256AVOS As String = "2ª Ronda"
    Public Const TEXT_128AVOS As String = "3ª Ronda"
    Public Const TEXT_SESENTAICUATROAVOS As String = "4ª Ronda"
    Public Const TEXT_TREINTAIDOSAVOS As String = "5ª Ronda"
    Public Const TEXT_DIECISEISAVOS As String = "6ª Ronda"
    Public Const TEXT_OCTAVOS As String = "Octavos"
    Public Const TEXT_CUARTOS As String = "Cuartos"
    Public Const TEXT_SEMIFINALES As String = "Semifinales"
    Public Const TEXT_FINAL As String = "Final"
    Public Const TEXT_CONSOLACION As String = "Consolacion"
    Public Const TEXT_IDA As String = "Ida"
    Public Const TEXT_VUELTA As String = "Vuelta"
    Public bExisteVuelta As Boolean

    ''' <summary>
    ''' Bounds 0 to 101 give 102 slots, so a number as high as ESTADO_COMPE_ANULADO (100) is still
    ''' within range.
    ''' </summary>
    Public Array_Estados(101) As String

    ''' <summary>
    ''' Array_Titulos_Fases has 12 slots (0 to 11), while T_FASES_CLASI and T_FASES_CODIGO have 11
    ''' each (0 to 10). An index of 11 is valid only in the first.
    ''' </summary>
    Public Array_Titulos_Fases(11) As String
    Public T_FASES_CLASI(10) As Short
    Public T_FASES_CODIGO(10) As Short

    'RESULTADOS
    Public Const RESULTADO_RETIRED As Short = 1
    Public Const RESULTADO_WALKOVER As Short = 2
    Public Const RESULTADO_DEFAULTED As Short = 3
    ''' <summary>
    ''' BYE and WIN both use 0, so a stored 0 on its own cannot tell which one applies. Only RETIRED
    ''' (1), WALKOVER (2) and DEFAULTED (3) are distinct.
    ''' </summary>
    Public Const RESULTADO_BYE As Short = 0
    Public Const RESULTADO_WIN As Short = 0

    ':::VARIBLES EQUIPOS CONFRONTACION
    Public Const COL_EQU_CHK As Short = 0
    Public Const COL_EQU_NOM As Short = 1
    Public Const COL_EQU_COD As Short = 2
    Public Const COL_EQU_PAI As Short = 3

    ':::VARIBLES LISTADOS CALENDARIOS
    Public Const COL_CAL_NUM_COLUMNAS As Short = 70
    ''' <summary>
    ''' COL_CAL_NUM_COLUMNAS is 70, more than the 52 indexes 0 to 51 named in this block, so 52 to
    ''' 69 have no name here.
    ''' </summary>
    Public Const COL_CAL_JOR As Short = 0
    Public Const COL_CAL_GRU As Short = 1
    Public Const COL_CAL_LOC As Short = 2
    Public Const COL_CAL_VIS As Short = 3
    Public Const COL_CAL_PRU As Short = 4
    Public Const COL_CAL_FEC As Short = 5
    Public Const COL_CAL_HOR As Short = 6
    Public Const COL_CAL_TV As Short = 7
    Public Const COL_CAL_CAM As Short = 8
    Public Const COL_CAL_ARB As Short = 9
    Public Const COL_CAL_DTO As Short = 10
    Public Const COL_CAL_EST As Short = 11
    Public Const COL_CAL_GOLES As Short = 12
    Public Const COL_CAL_ARB1 As Short = 13
    Public Const COL_CAL_ARB2 As Short = 14
    Public Const COL_CAL_ARB3 As Short = 15
    Public Const COL_CAL_PAISL As Short = 16
    Public Const COL_CAL_PAISV As Short = 17
    Public Const COL_CAL_PTO As Short = 18
    Public Const COL_CAL_ENV As Short = 19

    ': Columnas ocultas
    Public Const COL_CAL_ORD As Short = 20
    ''' <summary>
    ''' Indexes continue without gaps from 20 through COL_CAL_IDEST (51). A new column can take 52
    ''' and must stay below COL_CAL_NUM_COLUMNAS (70).
    ''' </summary>
    Public Const COL_CAL_IDCAL As Short = 21
    Public Const COL_CAL_IDLOC As Short = 22
    Public Const COL_CAL_IDVIS As Short = 23
    Public Const COL_CAL_IDLOC2 As Short = 24
    Public Const COL_CAL_IDVIS2 As Short = 25
    Public Const COL_CAL_IDTV As Short = 26
    Public Const COL_CAL_IDCAM As Short = 27
    Public Const COL_CAL_IDARB As Short = 28
    Public Const COL_CAL_IDARB1 As Short = 29
    Public Const COL_CAL_IDARB2 As Short = 30
    Public Const COL_CAL_IDARB3 As Short = 31
    Public Const COL_CAL_IDGRU As Short = 32
    Public Const COL_CAL_IDFAS As Short = 33
    Public Const COL_CAL_IDPOP As Short = 34
    Public Const COL_CAL_IDDTO As Short = 35
    Public Const COL_CAL_IDCALOP As Short = 36
    Public Const COL_CAL_NOMPAR As Short = 37

    '30/12/2010
    Public Const COL_CAL_IDCALORI As Short = 38
    Public Const COL_CAL_IDCALPRU As Short = 39
    Public Const COL_CAL_FEC_OLD As Short = 40
    Public Const COL_CAL_HOR_OLD As Short = 41

    Public Const COL_CAL_MARCA As Short = 42

    '17/02/2011
    Public Const COL_CAL_LOC1 As Short = 43
    Public Const COL_CAL_VIS1 As Short = 44
    Public Const COL_CAL_LOC2 As Short = 45
    Public Const COL_CAL_VIS2 As Short = 46
    Public Const COL_CAL_PAISL1 As Short = 47
    Public Const COL_CAL_PAISV1 As Short = 48
    Public Const COL_CAL_PAISL2 As Short = 49
    Public Const COL_CAL_PAISV2 As Short = 50
    Public Const COL_CAL_IDEST As Short = 51

    'BUSCAR CALENDARIO
    Public Const COL_CAL_BUS_FAS As Short = 0
    ''' <summary>
    ''' The search grid has its own column order, so COL_CAL_BUS_JOR is 2 while COL_CAL_JOR is 0.
    ''' The two sets cannot be swapped for each other.
    ''' </summary>
    Public Const COL_CAL_BUS_GRU As Short = 1
    Public Const COL_CAL_BUS_JOR As Short = 2
    Public Const COL_CAL_BUS_LOC As Short = 3
    Public Const COL_CAL_BUS_VIS As Short = 4
    Public Const COL_CAL_BUS_FEC As Short = 5
    Public Const COL_CAL_BUS_RES As Short = 6
    Public Const COL_CAL_BUS_ORD As Short = 7
    Public Const COL_CAL_BUS_EST As Short = 8
    Public sLocalidad As String
    Public sProvincia As String

    ':::VARIBLES ARBITROS COMPE
    Public Const COL_ARB_COM_IDARB As Short = 0
    Public Const COL_ARB_COM_ARB As Short = 1
    Public Const COL_ARB_COM_BTN As Short = 2
    Public Const COL_ARB_COM_COL As Short = 3
    Public Const COL_ARB_COM_PAIS As Short = 4
    Public Const COL_ARB_COM_DIV As Short = 5

    ':::VARIBLES ESTADIOS COMPE
    Public Const COL_EST_COM_IDEST As Short = 0
    Public Const COL_EST_COM_EST As Short = 1
    Public Const COL_EST_COM_BTN As Short = 2

    ''' <summary>
    ''' Here the check column is index 2 and the team column 0, the reverse of COL_EQU_CHK (0) and
    ''' COL_EQU_NOM (1) above. The two grids need their own constants.
    ''' </summary>
    Public Const COL_GEN_EQU_CHK As Short = 2
    Public Const COL_GEN_EQU_EQU As Short = 0
    Public Const COL_GEN_EQU_DIV As Short = 1
    Public Const COL_GEN_EQU_PAIS As Short = 3
    Public Const COL_GEN_EQU_IDEQU As Short = 4

    'ENTRENADORES
    Public Const COL_ENT_CON As Short = 0
    Public Const COL_ENT_NOM As Short = 1
    Public Const COL_ENT_FALTA As Short = 2
    Public Const COL_ENT_IDCON As Short = 3
    Public Const COL_ENT_IDNOM As Short = 4
    Public Const COL_ENT_FBAJA As Short = 5
    Public Const COL_ENT_IDEST As Short = 6

    ':::VARIBLES JUGADORES
    Public Const COL_JUG_SEL_DOR As Short = 0
    Public Const COL_JUG_SEL_DEM As Short = 1
    Public Const COL_JUG_SEL_JUG As Short = 2
    Public Const COL_JUG_SEL_PLA As Short = 3
    Public Const COL_JUG_SEL_EQU As Short = 4
    Public Const COL_JUG_SEL_BTN As Short = 5

    ''' <summary>
    ''' Indexes are not declared in order: 6 to 8 are COL_JUG_SEL_FECHANAC, ALTURA and PESO further
    ''' down, and 9 is NROINT. The full set covers 0 to 14 with no gaps or repeats.
    ''' </summary>
    Public Const COL_JUG_SEL_IDJUG As Short = 10
    Public Const COL_JUG_SEL_DORSEL As Short = 11
    Public Const COL_JUG_SEL_IDEQU As Short = 12
    Public Const COL_JUG_SEL_IDPLA As Short = 13
    Public Const COL_JUG_SEL_NROINT As Short = 9
    Public Const COL_JUG_SEL_IDDEM As Short = 14

    Public Const COL_JUG_SEL_FECHANAC As Short = 6
    Public Const COL_JUG_SEL_ALTURA As Short = 7
    Public Const COL_JUG_SEL_PESO As Short = 8

    Public sFechaNac As String
    Public sAltura As String
    Public sPeso As String

    ':::VARIBLES EQUIPOS
    Public iprocedencia_EQU As Short
    Public Const iprocedencia_EQU_ALTA As Short = 1
    Public Const iprocedencia_EQU_MODI As Short = 2

    ':::VARIBLES COMPE
    ' ..COMPE-FASES
    Public Const COL_COM_FAS_FAS As Short = 0
    Public Const COL_COM_FAS_TFAS As Short = 1
    Public Const COL_COM_FAS_NJOR As Short = 2
    Public Const COL_COM_FAS_NVIC As Short = 3
    Public Const COL_COM_FAS_NGRU As Short = 4
    Public Const COL_COM_FAS_TGRU As Short = 5
    Public Const COL_COM_FAS_GRU As Short = 6
    Public Const COL_COM_FAS_NCLF As Short = 7
    Public Const COL_COM_FAS_PTO As Short = 8
    Public Const COL_COM_FAS_DESFAS As Short = 9

    ': Columnas ocultas
    Public Const COL_COM_FAS_CODFAS As Short = 30
    ''' <summary>
    ''' Hidden columns jump to 30, leaving 10 to 29 unnamed. A visible column added after
    ''' COL_COM_FAS_DESFAS can take 10 without moving these.
    ''' </summary>
    Public Const COL_COM_FAS_IDTFAS As Short = 31
    Public Const COL_COM_FAS_IDTGRU As Short = 32
    Public Const COL_COM_FAS_IDGRU As Short = 33

    ' ..COMPE-BUSCAR
    Public Const COL_COM_IDCOM As Short = 0
    Public Const COL_COM_COM As Short = 1
    Public Const COL_COM_BTN As Short = 2
    Public Const COL_COM_DEP As Short = 3

    ':::VARIBLES ZONAS HORARIAS
    Public Const ZONA_HORARIA_EUROPA_MADRID As Integer = 146

    ':::INDICES GRIDS
    Public indDGV As Short
    Public indDGV_TV As Short
    Public indDGV_TV_COM As Short
    Public indDGV_TV_COM_SEL As Short

    ':::VARIBLES ALIAS
    Public frmALI As frmAlias
    Public frmALI_COMPE As frmAlias_COMPE
    Public iRowAlias As Short
    ''' <summary>
    ''' Alias codes skip 5 and 12 to 14 and stop at 16, so any new code has to avoid the values
    ''' already in this list.
    ''' </summary>
    Public Const ALIAS_COM As Short = 1
    Public Const ALIAS_EQU As Short = 2
    Public Const ALIAS_CIR As Short = 3
    Public Const ALIAS_CIU As Short = 4
    Public Const ALIAS_URL_EQU As Short = 6
    Public Const ALIAS_URL_JUG As Short = 7
    Public Const ALIAS_EQU_OPTA As Short = 8
    Public Const ALIAS_COMUID As Short = 9
    Public Const ALIAS_PRB_MOTOS As Short = 10
    Public Const ALIAS_PRB_F1 As Short = 11
    Public Const ALIAS_GPs As Short = 15
    Public Const ALIAS_TVs As Short = 16
    Public Const COL_ALI_ID As Short = 0
    Public Const COL_ALI_NOM As Short = 1
    Public Const COL_ALI_EST As Short = 2
    Public Const COL_ALI_LOC As Short = 3
    Public Const COL_ALI_ALI As Short = 4

    ':::SANCIONES
    Public Const TIPO_SANCIONES_EQU As Short = 2
    Public Const TIPO_SANCIONES_JUG As Short = 6

    ':::VARIBLES TIPOS TV
    '1-'::
    Public Const TV_CLASE_DIRECTOS As Integer = 1
    ''' <summary>
    ''' Every TV group restarts at 1, so a stored 1 can mean DIRECTOS, SIMPLE, MIRARIX, DIRECTO or
    ''' the programming MIRARIX. Only the field it sits in decides which.
    ''' </summary>
    Public Const TV_CLASE_SERVICIOS As Integer = 2

    '2-'::
    Public Const TV_TIPO_SIMPLE As Integer = 1
    Public Const TV_TIPO_COMPUESTA As Integer = 2

    '3-'::
    Public Const TV_CATEG_MIRARIX As Integer = 1
    Public Const TV_CATEG_PROGRAMACION As Integer = 2

    'CATEG: 1-
    '4-'::
    Public Const TV_RETRA_DIRECTO As Integer = 1
    Public Const TV_RETRA_DIFERIDO As Integer = 2
    Public Const TV_RETRA_REDIFUSION As Integer = 3


    'CATEG: 2-
    '5-'::
    Public Const TV_PROGRA_MIRARIX As Integer = 1
    Public Const TV_PROGRA_MANUAL As Integer = 2

    ':::FORMULARIOS
    Public frmLST As frmListas
    ''' <summary>
    ''' Each field holds the instance of its form type that other code reaches through this module.
    ''' It is Nothing until assigned, and closing a form does not clear its field here.
    ''' </summary>
    Public frmTEM As frmTemporadas
    Public frmTeles_MDI As frmTelevisiones
    Public frmTeles_MNTO As frmTelevisiones_MNTO
    Public frmTeles_SERV As frmTelevisiones_SERV
    Public frmTeles_PROG As frmTelevisiones_PROG
    Public iRowProgTV As Short
    Public frmEST_MNTO As frmEstadios_MNTO
    Public frmEST_COMPE As frmEstadios_COMPE
    Public frmEST_MDI As frmEstadios
    Public frmCom_MDI As frmCompeticiones
    Public frmCom_MNTO As frmCompeticiones_MNTO
    Public frmCom_FAS As frmCompeticiones_FASES
    Public frmCom_CLF As frmCompeticiones_CLASI
    Public frmCom_UTL As frmCompeticiones_UTIL
    Public frmCom_PUN As frmCompeticiones_PUNTOS
    Public frmCom_HIS As frmCompeticiones_HIS
    Public frmCom_GEN As frmCompeticiones_GENERAR
    Public frmCom_AYU As frmCompeticiones_AYUDA
    Public frmArb_MDI As frmArbitros
    Public frmArb_MNTO As frmArbitros_MNTO
    Public frmArb_COMPE As frmArbitros_COMPE
    Public frmJug_MDI As frmJugadores
    Public frmJug_MNTO As frmJugadores_MNTO
    ''' <summary>
    ''' frmJug_BUSCAR has the same type as frmJug_MNTO, so two separate frmJugadores_MNTO instances
    ''' can be referenced at once, one through each field.
    ''' </summary>
    Public frmJug_BUSCAR As frmJugadores_MNTO
    Public frmJug_SEL As frmJugadores_SEL
    Public frmJug_DORSAL As frmJugadores_DORSAL
    Public frmJug_CAMBIO As frmJugadores_CAMBIO
    Public frmJug_COMPE As frmJugadores_COMPE
    Public frmJug_MOTOR As frmJugadores_MOTOR_CIC

    ':::CAMBIO JUGADORES
    Public idJugador As Integer
    ''' <summary>
    ''' Each value here has a matching New field below it, so the values before and after a change
    ''' are kept side by side until both are read.
    ''' </summary>
    Public nbJugador As String
    Public idEquipoJug As Integer
    Public idEquipoPla As Integer
    Public nbEquipoPla As String
    Public idDemarcacion As Short
    Public idEquipoJugNew As Integer
    Public nbEquipoJugNew As String
    Public idEquipoPlaNew As Integer
    Public nbEquipoPlaNew As String
    Public idDemarcacionNew As Short

    Public frmEqu_MNTO As frmEquipos_MNTO
    Public frmEqu_MDI As frmEquipos
    Public frmEqu_ENT As frmEquipos_ENTRE
    Public frmEqu_EQUIPACION As frmEquipos_EQUIPACION
    Public frmEqu_COMPE As frmEquipos_COMPE
    Public iRowENT As Short
    Public frmPre_MNTO As frmPresidentes
    Public iRowItem As Short
    Public frmEnt_MNTO As frmEntrenadores
    Public frmDoc_MNTO As frmDocumentadores

    ':::SERVICIOS CLIENTES
    Public frmServi_CLI_MASTER As frmServicios_CLI
    ''' <summary>
    ''' Three fields share the type frmServicios_CLI, so up to three independent instances can be
    ''' referenced at the same time.
    ''' </summary>
    Public frmServi_CLI_ENVIOS As frmServicios_CLI
    Public frmServi_CLI As frmServicios_CLI
    Public frmServi_SERVI As frmServicios_SER
    Public frmServi_PRO As frmServicios_PRO
    Public frmServi_SER_CON As frmServicios_SER_CON
    Public frmServi_UTIL As frmServicios_UTIL
    Public frmServi_UTIL_SER As frmServicios_UTIL_SER
    Public frmServi_MDI As frmServicios
    ''' <summary>
    ''' Delivery types are numbered 1 to 7 without gaps. The three HTTP variants 5 to 7 are separate
    ''' codes from plain TIPO_ENVIO_HTTP (2), so a test for 2 alone does not match them.
    ''' </summary>
    Public Const TIPO_ENVIO_FTP As Short = 1
    Public Const TIPO_ENVIO_HTTP As Short = 2
    Public Const TIPO_ENVIO_MAIL As Short = 3
    Public Const TIPO_ENVIO_SFTP As Short = 4
    Public Const TIPO_ENVIO_HTTP_EVTETIA As Short = 5
    Public Const TIPO_ENVIO_HTTP_PRISA As Short = 6
    Public Const TIPO_ENVIO_HTTP_COMO_EVTETIA As Short = 7
    Public iTipoCliente As Short
    Public TIPO_CLIENTE_MASTER As Integer = 1
    Public TIPO_CLIENTE_ENVIOS As Integer = 2
    ''' <summary>
    ''' Two runs, 21 to 25 and 31 to 33, neither of which overlaps the consultation codes 1 to 8
    ''' above.
    ''' </summary>
    Public Const OPC_SERVICIOS_CLI_MASTER As Integer = 21
    Public Const OPC_SERVICIOS_CLI_ENVIOS As Integer = 22
    Public Const OPC_SERVICIOS_SER As Integer = 23
    Public Const OPC_SERVICIOS_PRO As Integer = 24
    Public Const OPC_SERVICIOS_SER_CON As Integer = 25
    Public Const OPC_SERVICIOS_SER_UTIL_BORRAR As Integer = 31
    Public Const OPC_SERVICIOS_SER_UTIL_COPIAR As Integer = 32
    Public Const OPC_SERVICIOS_SER_UTIL_ALTA_MASIVA As Integer = 33
    Public FechaIni As String
    Public FechaFin As String
    Public FormatoPro As Short
    Public Const FORMATO_FECHA_INI As Short = 1
    Public Const FORMATO_FECHA_FIN As Short = 2
    ''' <summary>
    ''' Client grid columns run 0 to 5 with the check box first, the same place as COL_PRO_CHK (0)
    ''' in the product grid.
    ''' </summary>
    Public Const COL_CLI_CHK As Short = 0
    Public Const COL_CLI_ICO As Short = 1
    Public Const COL_CLI_NOM As Short = 2
    Public Const COL_CLI_ID As Short = 3
    Public Const COL_CLI_IDMAS As Short = 4
    Public Const COL_CLI_ENV As Short = 5
    ''' <summary>
    ''' COL_PRO_ICO is 99 rather than following COL_PRO_TIP (4), so it sits outside the run 0 to 4
    ''' that the other product columns use.
    ''' </summary>
    Public Const COL_PRO_ICO As Short = 99
    Public Const COL_PRO_CHK As Short = 0
    Public Const COL_PRO_SIG As Short = 1
    Public Const COL_PRO_NOM As Short = 2
    Public Const COL_PRO_ID As Short = 3
    Public Const COL_PRO_TIP As Short = 4
    Public bCheckCom As Boolean
    Public bCheckCli As Boolean
    Public bCheckPro As Boolean
    Public bCheckEqu As Boolean
    Public bCheckArbitro As Boolean
    Public bCheckJug As Boolean
    Public iNroCheckCom As Short = 0
    Public iNroCheckCli As Short = 0
    Public iNroCheckPro As Short = 0
    Public iNroCheckEqu As Short = 0
    Public iNroCheckJug As Short = 0
    Public idServicioIni As Integer = 0
    Public idServicioFin As Integer = 0
    ''' <summary>
    ''' Both are Object fields that start out holding a String rather than Nothing, so a test for
    ''' Nothing on them is False before anything else is stored.
    ''' </summary>
    Public T_COLUMNAS As Object = ""
    Public T_UPDATES As Object = ""

    Public picAnimado As PictureBox
    ''' <summary>
    ''' Declared without bounds, so it is Nothing until ReDim or an assignment gives it elements.
    ''' Reading Length before then throws.
    ''' </summary>
    Public Datos_Arbitros() As tArbitros

    ':::ESTADOS COMPETICION
    Public Const ESTADO_COMPE_NO_FINALIZADO As Short = 0
    ''' <summary>
    ''' State 0 is also the default of any Short, so a state that was never set reads as
    ''' ESTADO_COMPE_NO_FINALIZADO.
    ''' </summary>
    Public Const ESTADO_COMPE_SI_FINALIZADO As Short = 7
    Public Const ESTADO_COMPE_ANULADO As Short = 100

    ':::CORREO
    Public param_Correo As p_correo

    ':::ARRANQUE PROGRAMA
    Public DirApp As String
    Public Maquina_Origen_Pgm As String
    Public Maquina_Destino_Pgm As String
    Public Path_Arranque_Pgm As String

    ':::EXCEL (xlsExcel, xlsLibro, xlsHoja: Variables_Excel de 001_DORBEREL)
    Public xlsLin As Integer

    ':::TABLAS DE frmConceptos (valor = cbTabla.SelectedIndex)
    Public Enum eTabla
        ''' <summary>
        ''' The values follow a combo index, so a SelectedIndex of -1 (nothing chosen) matches no
        ''' member. Reordering the combo's items means renumbering these.
        ''' </summary>
        Conceptos = 0
        ConceptosDeportes = 1
        Titulos = 2
    End Enum

    ':::ORDEN JUGADORES
    Public iColOrden_dgvJUG As Short
    Public iModOrden_dgvJUG As Short
    Public iDorsalesCeros As Short
    Public iDorsalesDupli As Short
    Public iDorsalesBuenos As Short
    Public iRowFechaCOM As Short
    Public iColFechaCOM As Short

    ': GENERACIÓN COMPETICION AUTOMATICA
    Public bAlta_Compe As Boolean

    Public bExiste_Com As Boolean

    Public idJugador_Motor As Integer
    Public idEquipo_Motor As Integer
    Public idDemarcacion_Motor As Integer

    ''' <summary>
    ''' Bounds 0 to 99 give 100 Integer slots, all 0 until set.
    ''' </summary>
    Public array_generar_compe(99) As Integer

    ': TOOLTIP
    Public toolTip_idTipoClf As New ToolTip()

    ''' <summary>
    ''' A value type: copying param_Correo into a local copies all four strings, so edits made to
    ''' that copy do not reach the shared field.
    ''' </summary>
    Public Structure p_correo
        Public sHost As String
        Public sCuenta As String
        Public sUsuario As String
        Public sPassword As String
    End Structure

    ''' <summary>
    ''' Pairs idArbitro with nbArbitro. A new element starts with idArbitro at 0 and nbArbitro as
    ''' Nothing.
    ''' </summary>
    Public Structure tArbitros
        Public idArbitro As Integer
        Public nbArbitro As String
    End Structure

    ''' <summary>
    ''' Two strings per slot of Array_Deportes. An unfilled slot has both as Nothing, so calling a
    ''' String method on it throws.
    ''' </summary>
    Public Structure tDep
        Public sDes As String
        Public sSig As String
    End Structure

End Module
