' Holds the application's shared state in one module: option codes, grid column indexes, product
' and document type codes, references to open form instances, and structures for mail settings,
' collaborator data, billing figures and services. Module members are shared, so every form reads
' and writes the same single copy for the life of the process, with no locking. A caller sets a
' selector field before opening the form that reads it: for example, iProcedenciaCARTAS is set to
' an OPC_CARTAS_ code, and frmCartas branches on it when the user accepts. Arrays declared without
' bounds stay Nothing until some code allocates them.
Imports System.Math
Imports System.Management.ManagementClass
Imports System.Net.Sockets
Imports Microsoft.Win32.Registry
Imports System.Security.Principal
Imports System.Security.AccessControl
Imports System.Data.Odbc

Module Variables_publices

#Region "Configuracion"
    '   Opcion que indica si el S.O. es de 64 bits
    Public bX64 As Boolean
    '   Carpeta para obtener Cartas
    Public Const DIR_CARTAS = "\Drasara\Doc\cartas\"
    '   Tipo de cliente
    Public TIPO_CLIENTE_MASTER As Integer = 1
    Public TIPO_CLIENTE_ENVIOS As Integer = 2
    Public iTipoCliente As Short
    '   Tipo de origen
    Public iProcedencia As Short
    '   Opciones de servicios
    Public Const OPC_SERVICIOS_CLI_MASTER As Integer = 21
    Public Const OPC_SERVICIOS_CLI_ENVIOS As Integer = 22
    Public Const OPC_SERVICIOS_SER As Integer = 23
    Public Const OPC_SERVICIOS_PRO As Integer = 24
    Public Const OPC_SERVICIOS_SER_CON As Integer = 25
    Public Const OPC_SERVICIOS_SER_UTIL_BORRAR As Integer = 31
    Public Const OPC_SERVICIOS_SER_UTIL_COPIAR As Integer = 32
    Public iProcedenciaSER As Short
    '   Consulta servicios
    Public Const OPC_SERVICIOS_CONSULTA_SERVICIOS As Short = 1
    Public Const OPC_SERVICIOS_CONSULTA_SER_MENU As Short = 2
    Public Const OPC_SERVICIOS_CONSULTA_SERVICIOS_DUPLICADOS As Short = 3
    Public Const OPC_SERVICIOS_CONSULTA_CLIENTES_SIN_SERVICIOS As Short = 4
    Public Const OPC_SERVICIOS_CONSULTA_SERVICIOS_SIN_CLIENTES As Short = 5
    Public Const OPC_SERVICIOS_CONSULTA_SERVICIOS_SIN_COMPETICION As Short = 6
    Public Const OPC_SERVICIOS_CONSULTA_COMPECION_SIN_SERVICIOS As Short = 7
    '   Cartas
    ''' <summary>
    ''' Selects the source frmCartas reads: 1 one collaborator on frmCOL, 2 the frmFAC invoice grid,
    ''' 3 dgvTmp.
    ''' </summary>
    Public iProcedenciaCARTAS As Short
    ''' <summary>
    ''' Any value of iProcedenciaCARTAS other than these three matches no Case in
    ''' frmCartas.btnAceptar_Click. The run then ends with the PROCESO TERMINADO message and
    ''' produces no letters.
    ''' </summary>
    Public Const OPC_CARTAS_COLAB As Short = 1
    Public Const OPC_CARTAS_FACTU As Short = 2
    Public Const OPC_CARTAS_COLAB_TODOS As Short = 3
    Public frmColaboradoresTmp As Form
    ''' <summary>
    ''' frmCartas reads the collaborator id from column 1 of every row of this grid. It must point
    ''' at a grid with that layout before OPC_CARTAS_COLAB_TODOS is used.
    ''' </summary>
    Public dgvTmp As DataGridView
    '   Opcion menu Servicios
    Public frmServi_CLI_MASTER As frmServicios_CLI
    Public frmServi_CLI_ENVIOS As frmServicios_CLI
    Public frmServi_CLI As frmServicios_CLI
    Public frmServi_SERVI As frmServicios_SER
    Public frmServi_PRO As frmServicios_PRO
    Public frmServi_SER_CON As frmServicios_SER_CON
    Public frmServi_MDI As frmServicios
    '   Opcion menu planificacion
    Public frmPlan_MDI As frmPlanificar
    Public frmPlan_RED As frmPlanificar_Redactores
    Public frmPlan_FIN As frmPlanificar_Confirmar
    Public frmPlan_COL As FrmPlanificar_Colaboradores
    Public frmPlan_OPC As frmPlanificar_Opciones
    '   Opcion menu competiciones especiales
    Public frmESP As frmEspeciales
    '   Opcion menu envios por correo
    Public frmMAIL As frmEnvios
    '   Opcion menu exclusiones
    Public frmEXC As frmExcluir
    '   Opcion menu facturacion
    Public frmCOL As frmColaboradores
    ''' <summary>
    ''' These form references are Nothing until assigned. frmCartas uses frmCOL.txt_idColaborador
    ''' and frmFAC.dgvFac directly, so the matching form must be loaded when letters are requested
    ''' from it.
    ''' </summary>
    Public frmFAC As frmFacturacion
    Public frmINC As frmPagosCobros
    '   Definicion columnas de equipos
    Public Const COL_EQU_CHK As Short = 0
    Public Const COL_EQU_NOM As Short = 1
    Public Const COL_EQU_COD As Short = 2
    Public Const COL_EQU_PAI As Short = 3
    '   Definicion columnas de client
    Public Const COL_CLI_CHK As Short = 0
    Public Const COL_CLI_NOM As Short = 1
    Public Const COL_CLI_ID As Short = 2
    Public Const COL_CLI_IDMAS As Short = 3
    Public Const COL_CLI_ENV As Short = 4
    '   Definicion columnas de productos
    Public Const COL_PRO_ICO As Short = 99
    Public Const COL_PRO_CHK As Short = 0
    Public Const COL_PRO_SIG As Short = 1
    Public Const COL_PRO_NOM As Short = 2
    Public Const COL_PRO_ID As Short = 3
    Public Const COL_PRO_TIP As Short = 4
    '   Checks combos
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
    '   Ordenacion grids
    Public iRowItem As Short
    Public iRowProducto As Short
    '   Fechas defecto
    Public sFechaDesde As String
    Public sFechaHasta As String
    Public sDesdeF As String
    Public sHastaF As String
    Public sDesdeFAC As String
    Public sHastaFAC As String
    Public sDesdeI As String
    Public sHastaI As String
    Public sDesdeINC As String
    Public sHastaINC As String
    '   Tipo de productos
    Public Const TIPO_PRO_CRO = 1
    Public Const TIPO_PRO_FOT = 2
    Public Const TIPO_PRO_GRA = 3
    Public Const TIPO_PRO_REP = 4
    Public Const TIPO_PRO_PLA = 5
    Public Const TIPO_PRO_PRV = 6
    Public Const TIPO_PRO_OTR = 10
    Public Const TIPO_PRO_CRO_FOT = 99
    '   Tipos de producto (Conceptos idTipo 30) que cuenta la facturacion de colaboradores
    Public Enum eTipoProducto
        cronicas = TIPO_PRO_CRO
        fotos = TIPO_PRO_FOT
        eventos_fotos_estudio = 7
        otras_fotos = 8
    End Enum
    Public Const cteCronica As Integer = eTipoProducto.cronicas
    Public Const cteGaleriaFOTOS As Integer = eTipoProducto.fotos
    Public Const cteEltdiarioFOTOS As Integer = eTipoProducto.eventos_fotos_estudio
    Public Const cteAgenc_Int_Fotos As Integer = eTipoProducto.otras_fotos
    '   Definicion columnas de servicios de cliente
    Public Const COL_SER_CLI_PRO As Short = 0
    Public Const COL_SER_CLI_PRE As Short = 1
    Public Const COL_SER_CLI_TEL As Short = 2
    Public Const COL_SER_CLI_SIG As Short = 3
    Public Const COL_SER_CLI_IDSER As Short = 4
    ' Datos correo
    Public Structure p_correo
        Public sHost As String
        Public sCuenta As String
        Public sUsuario As String
        Public sPassword As String
    End Structure
    Public param_Correo As p_correo
    Public Structure p_envio
        Public sPara As String
        Public sAsunto As String
        Public sMensaje As String
    End Structure
    Public param_Enviar As p_envio

    Public iRowPla As Short
    Public iRowExc As Short
    Public iRowSer As Short
    Public iRowCal As Short
    Public iRowCol As Short
    Public iRowDet As Short

    Public idServidorCorreo As Short

    '   Fotos
    Public sCarpetaFotos As String
    '   Boton confirmar
    Public bBtnConfirmar As Boolean
    '   Refresh Planificar
    Public bRefresPlanificar As Boolean
    ''' <summary>
    ''' The control is created once, when the module is first used, and this one instance is shared.
    ''' A tool strip item can have only one owner at a time.
    ''' </summary>
    Public chkRefresh As ToolStripCheckBox = New ToolStripCheckBox()
    Public TiempoTotalRefresh As Integer
#End Region

#Region "Facturacion - Colaboradores"

    Public idServicioIni As Integer = 0
    Public idServicioFin As Integer = 0

    Public Const TIPO_DOC_SUPER As Integer = 99
    Public Const TIPO_DOC_ANALISTA As Integer = 1
    Public Const TIPO_DOC_REDACTOR As Integer = 2
    Public Const TIPO_DOC_ANALISTA_REDACTOR As Integer = 3
    Public Const TIPO_DOC_EXTERNO As Integer = 4

    Public Const TIPO_COL_CRO As Integer = 1
    Public Const TIPO_COL_FOT As Integer = 2
    Public Const TIPO_COL_CRO_FOT As Integer = 3
    Public Const TIPO_COL_TODOS As Integer = 4

    'Estructura DATOS COLABORADORES
    Public Structure str_Colaborador
        Public idColab As Integer
        Public nbColab As String
        Public Nombre As String
        Public Apellido1 As String
        Public Apellido2 As String
        Public idPago As Integer
        Public Cuenta As String
        Public IBAN As String
        Public BIC_SWIFT As String
        Public Movil As String
        Public Direccion As String
        Public Localidad As String
        Public Provincia As String
        Public CP As String
        Public Fijo As Integer
        Public NIF As String
        Public NoPagar As Boolean
        Public SiPagar As Boolean
    End Structure
    Public datos_Colaborador As str_Colaborador

    'Estructura DATOS FACTURACION
    Public datos_Facturacion_FAC_2013() As str_Facturacion
    Public datos_Facturacion_FAC(,) As str_Facturacion
    Public Array_Facturacion_Meses() As Short
    Public Array_Facturacion_Años() As Short
    ''' <summary>
    ''' The _Mes members are arrays, which are reference types. Copying a str_Facturacion copies
    ''' only the references, so both copies share the same monthly arrays. Each array is Nothing
    ''' until allocated.
    ''' </summary>
    Public Structure str_Facturacion
        Public ImporteKms As Decimal
        Public ImporteColab As Decimal
        Public ImporteIRPF As Decimal
        Public Kms_Mes() As Integer
        Public ImporteKms_Mes() As Decimal
        Public ImporteColab_Mes() As Decimal
        Public ImporteIRPF_Mes() As Decimal
    End Structure


    Public datos_Facturacion_GRAL() As str_Colaborador
    '   IRPF %
    Public porcen_IRPF As Decimal
    ''' <summary>
    ''' Both constants are Integer whole percentages, while porcen_IRPF is a Decimal held
    ''' separately. On a base of 200, the value 15 gives 30 and the value 21 gives 42.
    ''' </summary>
    Public Const POR_IRPF_DEF = 21
    Public Const POR_IRPF = 15
    '
    Public bAltaEspecial As Boolean


    Public datos_Servicio As str_Servicio
    ''' <summary>
    ''' The check fields are Short rather than Boolean. Km is Short, so a distance must stay within
    ''' 32767. FechaPago is kept as text.
    ''' </summary>
    Public Structure str_Servicio
        Public idPlani As Integer
        Public Km As Short
        Public Importekm As Decimal
        Public chkPagarKm As Short
        Public chkPagar As Short
        Public idPago As Integer
        Public PrecioColab As Decimal
        Public FechaPago As String
        Public Observaciones As String
        Public chkCobrar As Short
        Public TipoPrecioCli As Short
        Public PrecioCli As Decimal
        Public sUsrEnvio As String
    End Structure

    Public datos_Totales As str_Totales
    ''' <summary>
    ''' Only iTotalNoPagar and iTotalColab are Short counts; the other four i-prefixed members are
    ''' Decimal amounts.
    ''' </summary>
    Public Structure str_Totales
        Public iTotalNoPagar As Short
        Public iTotalBase As Decimal
        Public iTotalIRPF As Decimal
        Public iTotalGastos As Decimal
        Public iTotalPagar As Decimal
        Public iTotalColab As Short
    End Structure

    '   Array totales
    Public T_iTotalBase() As Decimal
    Public T_iTotalIRPF() As Decimal
    Public T_iTotalGastos() As Decimal
    Public T_iTotalPagar() As Decimal

    '   KM
    Public Const VALOR_KM As Decimal = 0.17
    '   Columnas FACTURACION por columnas
    Public Const COL_FAC_NBCOL As Short = 0
    ''' <summary>
    ''' The per-collaborator layout uses indexes 0 to 6 plus 14 and 15. COL_FAC_SORT, at 50, is well
    ''' past all of them.
    ''' </summary>
    Public Const COL_FAC_FEC As Short = 1
    Public Const COL_FAC_PAR As Short = 2
    Public Const COL_FAC_NBPRO As Short = 3
    Public Const COL_FAC_IMP As Short = 4
    Public Const COL_FAC_CHECK As Short = 5
    Public Const COL_FAC_NBSER As Short = 6
    Public Const COL_FAC_IDCOL As Short = 14
    Public Const COL_FAC_MARCA As Short = 15
    Public Const COL_FAC_SORT As Short = 50
    '   Columnas FACTURACION por cliente
    Public Const COL_FAC_NBCLI As Short = 0
    ''' <summary>
    ''' The per-client layout reuses indexes from the per-collaborator one: NCPRO equals CHECK at 5,
    ''' and IDCLI equals IDCOL at 14. A constant from one set therefore picks a different column in
    ''' a grid built with the other.
    ''' </summary>
    Public Const COL_FAC_NCPRO As Short = 5
    Public Const COL_FAC_IDCLI As Short = 14
    '   Columnas RESUMEN FACTURACION
    Public Const COL_RES_NBCOL As Short = 0
    ''' <summary>
    ''' The summary layout runs 0 to 16 without gaps, then 20, then 30 to 33. COL_RES_IDCOL is 16,
    ''' the same index frmCartas reads from frmFAC.dgvFac to get each collaborator id.
    ''' </summary>
    Public Const COL_RES_BAN As Short = 1
    Public Const COL_RES_OFI As Short = 2
    Public Const COL_RES_DC As Short = 3
    Public Const COL_RES_CTA As Short = 4
    Public Const COL_RES_IBAN As Short = 5
    Public Const COL_RES_BIC_SWIFT As Short = 6
    Public Const COL_RES_BASE As Short = 7
    Public Const COL_RES_IRPF As Short = 8
    Public Const COL_RES_GASTO As Short = 9
    Public Const COL_RES_PAGAR As Short = 10
    Public Const COL_RES_OBS As Short = 11
    Public Const COL_RES_DIR As Short = 12
    Public Const COL_RES_LOC As Short = 13
    Public Const COL_RES_CP As Short = 14
    Public Const COL_RES_PRO As Short = 15
    Public Const COL_RES_IDCOL As Short = 16
    Public Const COL_RES_IRPF100 As Short = 20
    Public Const COL_RES_COL_NIF As Short = 30
    Public Const COL_RES_COL_NOM As Short = 31
    Public Const COL_RES_COL_AP1 As Short = 32
    Public Const COL_RES_COL_AP2 As Short = 33
    '   Opciones para la facturacion
    '   Comunes
    Public iOpcion_Servicios As Integer
    Public Const OPC_PLANIFICAR = 0
    Public Const OPC_REDACTORES = 1
    Public Const OPC_CONFIRMAR = 2
    '
    Public iOpcion_Facturacion As Integer
    Public Const OPC_FAC_COLABORADOR = 4
    Public Const OPC_FAC_CLIENTE = 5
    Public Const OPC_FAC_COLAB_MODELO190 = 190
    Public Const OPC_FAC_COLAB_RESUMEN = 201
    Public Const OPC_FAC_COLAB_SERVICIOS = 202
    Public Const OPC_FAC_COLAB_RESUMEN_MESES = 205
    Public Const OPC_FAC_COLAB_RESUMEN_TRIMESTRES = 204
    Public Const OPC_FAC_COLAB_RESUMEN_BANKINTER = 206

    '   Opcion competiciones especiales
    Public iOpcion_Especiales As Integer
    Public Const OPC_ESP_ALTA = 1
    Public Const OPC_ESP_MODIF = 2

    '   Totales colaboradores
    Public iTotalNoPagar As Short
    ''' <summary>
    ''' These module-level totals are separate storage from the same-named members of datos_Totales.
    ''' Writing one does not update the other.
    ''' </summary>
    Public iTotalBase As Decimal
    Public iTotalIRPF As Decimal
    Public iTotalGastos As Decimal
    Public iTotalPagar As Decimal

#End Region

#Region "Cartas"
    Public Asunto As String
    Public Introduccion As String
    Public Pie As String
#End Region

#Region "BIC"
    ''' <summary>
    ''' 9999 is the upper index, so the array has 10,000 slots, 0 to 9999, all Nothing until filled.
    ''' </summary>
    Public array_codigos_BIC(9999) As String
#End Region


    Public sPerfil As String
End Module
