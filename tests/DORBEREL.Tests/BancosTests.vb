Imports Xunit

''' <summary>
''' The bank and NIF rules the collaborator and invoicing jobs rest on (Modulos_Bancos and
''' frmColaboradores' NIF letter): IBAN from the CCC, BIC from the bank code, CCC control digits.
''' </summary>
Public Class BancosTests

    <Fact>
    Public Sub IBAN_se_calcula_del_CCC_o_da_ERROR()
        Assert.Equal("ES9121000418450200051332", calcular_IBAN("2100-0418-45-0200051332", False))
        Assert.Equal("ES91 2100 0418 4502 0005 1332", calcular_IBAN("2100-0418-45-0200051332", True))
        ' check digits under 10 keep two figures
        Assert.Equal("ES0700120345030000067890", calcular_IBAN("0012-0345-03-0000067890", False))
        Assert.Equal("ERROR", calcular_IBAN("2100-0418-45", False))
        Assert.Equal("ERROR", calcular_IBAN("2100 0418 45 0200051332", False))
    End Sub

    <Fact>
    Public Sub BIC_sale_del_codigo_del_banco()
        Rellenar_Codigos_BIC()
        Assert.Equal("CAIXESBBXXX", calcular_BIC("2100"))
        Assert.Equal("BSCHESMMXXX", calcular_BIC("0049"))
        ' a repeated code keeps the later line; an unknown code gives ""
        Assert.Equal("BCOEESMM177", calcular_BIC("3177"))
        Assert.Equal("", calcular_BIC("9999"))
    End Sub

    <Theory>
    <InlineData("0021000418", 4)>
    <InlineData("0200051332", 5)>
    <InlineData("0000000001", 5)>
    <InlineData("0000000000", 0)>
    <InlineData("0000000002", 1)>
    Public Sub Digito_de_control_del_CCC(sValor As String, iDigito As Short)
        Assert.Equal(iDigito, Validar_CCC(sValor))
    End Sub

    <Theory>
    <InlineData("12345678Z", "Z")>
    <InlineData("87654321X", "X")>
    <InlineData("00000023T", "T")>
    Public Sub Letra_del_NIF_es_el_numero_modulo_23(sNif As String, sLetra As String)
        Using frm As New frmColaboradores()
            Assert.Equal(sLetra, frm.Encontrar_Letra_Nif(sNif))
        End Using
    End Sub

End Class
