Imports System.Math
Imports System.Management.ManagementClass
Imports System.Net.Sockets
Imports Microsoft.Win32.Registry
Imports System.Security.Principal
Imports System.Security.AccessControl
Imports System.Data.Odbc

Module Variables_publices

    Public frmCOL As frmColaboradores
    Public frmCOM As frmComisiones
    Public frmFAC As frmFacturas
    Public frmLIQ As frmLiquidaciones
    Public frmLI As frmListados
    public frmMOV as frmMovimientos
    Public frmETIQ As frmEtiquetas_Dir
    Public frmCTA As frmCuentas_Bancos

    ''' <summary>
    ''' Selects the source frmCartas reads: 1 one collaborator on frmCOL, 2 the frmFAC invoice grid,
    ''' 3 dgvTmp.
    ''' </summary>
    Public iProcedenciaCARTAS As Short
    ''' <summary>
    ''' Grid read when iProcedenciaCARTAS is 3; column 1 holds the collaborator id.
    ''' </summary>
    Public dgvTmp As DataGridView

    Public sPerfil As String
End Module
