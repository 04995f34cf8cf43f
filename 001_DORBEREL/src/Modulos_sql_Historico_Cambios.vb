Module Modulos_sql_Historico_Cambios


    Public Sub Registrar_Cambios(ByVal DataGrid As DataGridView,
                                 ByVal wRow As DataRow,
                                 ByVal iRow As Int16,
                                 ByVal sTabla As String,
                                 ByVal idxTabla As String)

    End Sub


    Public Sub Registrar_Cambios_Bajas(ByVal wrow As DataRow,
                                       ByVal sTabla As String,
                                       ByVal idxTabla As String)

    End Sub


    Public Sub Registrar_Cambios_Bajas_Mvto(ByVal sTabla As String,
                                            ByVal idxTabla As String)


    End Sub


    '**************************** Subrutina Registrar_Cambios_ArrayList **************************************
    Public Sub Registrar_Cambios_ArrayList(arrayCampos As ArrayList,
                                            ByVal arrayValores As ArrayList,
                                            ByVal sTabla As String,
                                            ByVal idxTabla As String)

    End Sub


    Public Sub Registrar_Cambios_GetRows(ByVal rsDes As Object,
                                          ByVal wRow As DataRow,
                                          ByVal sTabla As String,
                                          ByVal idx_Tabla As String)


    End Sub

End Module
