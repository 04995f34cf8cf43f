''' <summary>
''' Spanish account helpers. Every BIC lookup depends on Rellenar_Codigos_BIC having filled
''' array_codigos_BIC first.
''' </summary>
Module Modulos_Bancos

    ''' <summary>
    ''' Builds "ES" + two check digits + the account with its dashes removed. bFormatear puts the
    ''' account in groups of four after the check digits. Any failure in the mod 97 step gives the
    ''' literal string "ERROR", never an exception.
    ''' </summary>
    Public Function calcular_IBAN(sCuenta As String, bFormatear As Boolean) As String
        '*******************************************************************
        '* Calcula el número IBAN a partir del número de cuenta
        Dim sIBAN As String = ""
        Dim sNumCuenta As String
        Dim sDig As String
        Dim iDig As Long
        Dim iDiv As Short
        Dim sCalculo As String
        Dim sCCC As String
        Dim sCod As String = "142800"
        ' Only dashes are removed. Spaces or other separators stay in the string, make the numeric
        ' conversion in modulo_IBAN fail, and the result is "ERROR".
        sNumCuenta = Replace(sCuenta, "-", "")

        'quitar los guiones
        sCalculo = sNumCuenta & sCod 'a la cuenta hay q añadir E=14 S=28 y 00. Así obtenemos el código sCod

        ' The remainder is taken over the account digits followed by the country letters as
        ' numbers and "00". This is why sCod is appended after the account and not put in front of
        ' it.
        iDiv = modulo_IBAN(sCalculo, 97)

        ' modulo_IBAN signals any failure with -1: a short account, non-digit characters or a
        ' conversion error. A real remainder is never negative, so -1 cannot be confused with a
        ' valid result.
        If iDiv = -1 Then
            sIBAN = "ERROR"
            Return sIBAN
        End If
        ' The remainder is 0..96, so the check value is 2..98. For example, a remainder of 3 gives
        ' 95, and a remainder of 90 gives 8.
        iDig = 98 - iDiv
        sDig = Trim(iDig)

        ' An IBAN always has two check digits, so a single digit gets a leading zero. For example,
        ' 8 becomes "08".
        If iDig < 10 Then
            sDig = "0" & sDig
        End If

        sCCC = "ES"

        If bFormatear Then

            ' The check digits follow "ES" with no space, so only the account part is split. The
            ' result looks like "ES95 1234 5678 ...".
            sCCC = sCCC & sDig
            ' Mid takes up to four characters from each 1-based start 1, 5, 9, ... A 20-digit
            ' account gives five groups. A length that is not a multiple of four leaves a shorter
            ' last group.
            For i As Short = 1 To Len(sNumCuenta) Step 4

                sCCC = sCCC & " " & Mid(sNumCuenta, i, 4)
            Next i

        Else
            ' The unformatted form has no separators at all.
            sCCC = sCCC & sDig & sNumCuenta
        End If

        sIBAN = sCCC
        Return sIBAN
    End Function

    ''' <summary>
    ''' Returns auxIban mod divisor, computed piece by piece over a digit string too long for a
    ''' native integer type. Any exception gives -1. The parameters are Object, so the Substring
    ''' calls and Mod are resolved at run time.
    ''' </summary>
    Public Function modulo_IBAN(auxIban As Object, divisor As Object) As Short
        Dim res As Object
        Dim resultadoFinal As Short
        Dim captura As Object
        Dim restar As Short = 10
        Dim segmento1 As Object
        Dim segmento2 As Object
        Dim segmento3 As Object
        Dim segmento4 As Object
        Dim resultadoIBAN As String

        ' Each Substring throws when auxIban is shorter than 26 characters. The Catch turns that
        ' into -1, so a 26-digit input (20-digit account plus "142800") is the minimum that can
        ' succeed. A non-digit character makes the string-to-number conversion in Mod throw, which
        ' also ends in -1.
        Try
            segmento1 = auxIban.substring(0, 8) Mod 97
            segmento2 = auxIban.substring(8, 8) Mod 97
            segmento3 = auxIban.substring(16, 8) Mod 97
            segmento4 = auxIban.substring(24, 2) Mod 97
            resultadoIBAN = CStr(CInt(CShort(segmento1) + CShort(segmento2) + CShort(segmento3) + CShort(segmento4)))
            ' res is worked on as a string. Each pass replaces its leading ten digits by their
            ' remainder. The remainder of the whole string is unchanged, because (a*10^k + b) mod
            ' d equals ((a mod d)*10^k + b) mod d.
            res = auxIban

            ' The chunk length restar is 10. A ten-digit number converts to a numeric value
            ' exactly, and a remainder below 97 adds back at most two digits. So each pass
            ' shortens the string by at least eight, and the loop always ends.
            While Len(res) > restar
                ' For a 26-digit input: 26 -> 16 + up to 2 = 18 -> 8 + up to 2 = 10. The loop
                ' stops at 10 characters or fewer, and the final Mod below handles what is left.
                resultadoIBAN = res.substring(0, restar)
                captura = resultadoIBAN Mod divisor
                res = (resultadoIBAN Mod divisor).ToString + res.substring(restar)
            End While
            ' After the loop at most ten digits remain, so this last Mod works on an exact value.
            ' The result is 0..divisor-1.
            res = res Mod divisor

            ' With divisor 97 the remainder always fits in a Short. A divisor above 32767 could
            ' make this conversion throw, which returns -1.
            resultadoFinal = CShort(res)

        Catch ex As Exception
            resultadoFinal = -1
        End Try

        Return resultadoFinal

    End Function

    ''' <summary>
    ''' Returns the CCC control digit 0..9 for a string of digits. Position n (from the left) is
    ''' weighted by scoef(n-1). The weights are 2^(n-1) mod 11, which is why 16 appears as 5, 32 as
    ''' 10, and so on. Nothing here pads the input. Weights are applied from the left, so a missing
    ''' leading zero shifts every weight and changes the result.
    ''' </summary>
    Public Function Validar_CCC(sValor As String) As Short

        Dim j As Integer
        Dim i As Integer
        Dim sSuma As Integer
        Dim scoef As Object

        ' Only ten weights exist. An input longer than ten characters makes scoef(i - 1) go out of
        ' range, and that exception is not caught here.
        scoef = New Object() {1, 2, 4, 8, 5, 10, 9, 7, 3, 6}
        sSuma = 0

        ' Every character must be a digit. CInt throws on anything else, and that exception is not
        ' caught here. An empty string skips the loop, and the sum of 0 gives a result of 0.
        For i = 1 To Len(sValor)
            ' The largest possible sum is 9 times the sum of the weights (55), which is 495, well
            ' inside Integer.
            j = CInt(Mid(sValor, i, 1)) * CInt(scoef(i - 1))
            sSuma = sSuma + j
        Next i

        ' For example, "0000000001" sums to 1*6 = 6. 6 mod 11 = 6, so the digit is 11 - 6 = 5.
        j = sSuma Mod 11
        sSuma = CInt(11 - j)
        ' 11 - j can be 11 or 10, which do not fit in a single digit. By the CCC rule they map to
        ' 0 and 1. The two checks must stay after the subtraction.
        If sSuma = 11 Then sSuma = 0
        If sSuma = 10 Then sSuma = 1

        Validar_CCC = CShort(sSuma)

    End Function

    ''' <summary>
    ''' The bank code is converted with CInt before indexing. Leading zeros and surrounding spaces
    ''' disappear, so "49" and "0049" reach the same index. A non-numeric code throws here and is
    ''' not caught.
    ''' </summary>
    Public Function calcular_BIC(sBanco As String) As String
        '*******************************************************************
        '* Calcula el BIC del código del banco
        '*******************************************************************
        calcular_BIC = array_codigos_BIC(CInt(sBanco))

    End Function

    ''' <summary>
    ''' Fills array_codigos_BIC: first blank entries for every code, then the known BICs. Must run
    ''' before any call to calcular_BIC.
    ''' </summary>
    Sub Rellenar_Codigos_BIC()
        '27/12/2017
        '*******************************************************************
        '* rellena un array para buscar sencillamente el BIC mediante el código del banco
        '*******************************************************************
        Dim i As Short
        ' Every code 0001..9999 gets an empty string first. A bank with no known BIC then gives ""
        ' instead of a missing entry. Code 0000 is not included. The Short counter is large
        ' enough, because 9999 is under 32767.
        For i = 1 To 9999
            ' "{0:0000}" pads to four digits, for example 49 becomes "0049". The keys must be
            ' written with the same padding as the specific entries below, or those entries land
            ' on different keys.
            array_codigos_BIC(String.Format("{0:0000}", i)) = ""
        Next i

        ' Every line from here on overwrites a blank set by the loop above. So this block must
        ' stay after the loop, or the blanks would erase it. Where a code is assigned twice (for
        ' example 0099, 2010, 2017, 3102, 3110 and 3177), the later line is the one that stays.
        array_codigos_BIC("0001") = "BSABESBBXXX" 'BSAB - BANCO SANTANDER (ANTES ABBEY)
        array_codigos_BIC("0003") = "BDEPESM1XXX" 'BDPM - BDN Corporación de Servicios Financieros
        array_codigos_BIC("0004") = "POPUESMMXXX" 'PPAG - Banco PopularEspañol
        array_codigos_BIC("0008") = "BSABESBBXXX" 'BSAB - Banco de Santander (comprado al Central Hispano)
        array_codigos_BIC("0009") = "BBVAESMMXXX" 'BBVA - Banco Bilbao Vizcaya Argentaria
        array_codigos_BIC("0010") = "BBVAESMMXXX" 'BBVA - Banco Bilbao Vizcaya Argentaria (comprado al Banco Herrero)
        array_codigos_BIC("0013") = "BSABESBBXXX" 'BSAB - Banco de Santander (comprado a Banco Banesto)
        array_codigos_BIC("0015") = "BBVAESMMXXX" 'BBVA - Banco Bilbao Vizcaya Argentaria
        array_codigos_BIC("0016") = "BSCHESMMXXX" 'BSCH - Banco Santander Central HispanoSPAIN
        array_codigos_BIC("0019") = "DEUTESBBXXX" 'DEUT - Deutsche Bank S.A.E.
        array_codigos_BIC("0020") = "BBVAESMMXXX" 'BBVA - Banco Bilbao Vizcaya Argentaria
        array_codigos_BIC("0021") = "BDEPESM1XXX" '22/09/08
        array_codigos_BIC("0024") = "POPUESMMXXX" 'PPAG - Banco PopularEspañol
        array_codigos_BIC("0029") = "CSSOES2SXXX" 'CSSO - Banco Cetelem España, Sucursal en EspañaSP
        array_codigos_BIC("0030") = "ESPCESMMXXX" 'ESPC - Banco Español de Crédito (BANESTO)
        array_codigos_BIC("0031") = "ETCHES2GXXX" 'ETCH - eTrade Bank S.A.(Sucursal en España)
        array_codigos_BIC("0035") = "BBVAESMMXXX" 'BBVA - Banco Bilbao Vizcaya Argentaria
        array_codigos_BIC("0036") = "SABNESMMXXX" 'SABN - Santander de Infodebito S.A.
        array_codigos_BIC("0041") = "CAIXESBBXXX" 'CABN - Caixa d'Estalvis i Pensions de Barcelona La Caixa
        array_codigos_BIC("0042") = "BSABESBBXXX" 'BSAB - Banco de Santander Central Hispano
        array_codigos_BIC("0043") = "BSABESBBXXX" 'BSAB - Banco de Santander Barcelona
        array_codigos_BIC("0044") = "BBVAESMMXXX" 'BBVA - Banco Bilbao Vizcaya Argentaria
        array_codigos_BIC("0045") = "BBVAESMMXXX" 'BBVA - Banco Bilbao Vizcaya Argentaria
        array_codigos_BIC("0046") = "GALEES2GXXX" 'GLEE - Banco Gallego
        array_codigos_BIC("0049") = "BSCHESMMXXX" 'BSCH - Banco Santander Central Hispano
        array_codigos_BIC("0050") = "BBVAESMMXXX" 'BBVA - Banco Bilbao Vizcaya Argentaria
        array_codigos_BIC("0053") = "BSCHESMMXXX" 'BSCH - Banco Santander Central Hispano
        array_codigos_BIC("0056") = "CAHMESMMXXX" 'CAHM - Caja de Ahorros y Monte de Piedad de Madrid
        array_codigos_BIC("0057") = "BVADESMMXXX" 'BVAD - BancVA, S.A.
        array_codigos_BIC("0058") = "BNPAESMMXXX" 'BNPA - Banque Nationale de Paris (Sucursal en España)
        array_codigos_BIC("0059") = "MADRESMMXXX" 'MADR - Madrid Bank, Sucursal en España
        array_codigos_BIC("0061") = "BMARES2MXXX" 'BMAR - Banque Marocaine du Commerce Exterieur et S.A
        array_codigos_BIC("0062") = "BBVAESMMXXX" 'BBVA - Banco Bilbao Vizcaya Argentaria
        array_codigos_BIC("0063") = "CAHMESMMXXX" 'CAHM - Caja de Ahorros y Monte de Piedad de Madrid
        array_codigos_BIC("0065") = "BARCESMMXXX" 'BARC - Barclays Bank, S.A.U.
        array_codigos_BIC("0067") = "BSCHESMMXXX" 'BSCH - Banco Santander Central Hispano
        array_codigos_BIC("0068") = "BBVAESMMXXX" 'BBVA - Banco Bilbao Vizcaya Argentaria
        array_codigos_BIC("0069") = "CAIXESBBXXX" 'CABN - Caixa d'Estalvis i Pensions de Barcelona La Caixa
        array_codigos_BIC("0072") = "POPUESMMXXX" 'PPAG - Banco Popular Español
        array_codigos_BIC("0073") = "OPENESMMXXX" 'OPEN - Openbank, (Banco Santander, S.A., actuando P
        array_codigos_BIC("0075") = "POPUESMMXXX" 'PPAG - Banco Popular Español
        array_codigos_BIC("0076") = "BSABESBBXXX" 'BSAB - Banco de Santander Barcelona (comprado Banco Atlántico)
        array_codigos_BIC("0077") = "UNOEESM1XXX" '0077 14/01/2019
        array_codigos_BIC("0078") = "BAPUES22XXX" 'BAPU - BANCA PUEYO, S.A.U.
        array_codigos_BIC("0081") = "BSABESBBXXX" 'BSAB - Banco de Santander Barcelona (Binter)
        array_codigos_BIC("0082") = "POPUESMMXXX" 'PPAG - Banco Popular Español
        array_codigos_BIC("0085") = "BSCHESMMXXX" 'BSCH - Banco Santander Central Hispano
        array_codigos_BIC("0086") = "NORTESMMXXX" 'NORT - Banesto Banco, S.A.
        array_codigos_BIC("0087") = "CAHMESMMXXX" 'CAHM - Caja de Ahorros y Monte de Piedad de Madrid
        array_codigos_BIC("0093") = "CAIXESBBXXX" 'CABN - Caixa d'Estalvis i Pensions de Barcelona La Caixa
        array_codigos_BIC("0094") = "BVALESMMXXX" 'BVPA - Banco de Valencia
        array_codigos_BIC("0095") = "POPUESMMXXX" 'PPAG - Banco Popular Español (comprado Banco Zaragozano)
        array_codigos_BIC("0097") = "POPUESMMXXX" 'PPAG - Banco Popular Español (comprado Banca Catalana)
        array_codigos_BIC("0099") = "AHCRESVVXXX" 'AHCR - Cajas Rurales Servicios Financieros
        array_codigos_BIC("0099") = "CAHMESMMXXX" 'CAHM - Caja de Ahorros y Monte de Piedad de Madrid
        array_codigos_BIC("0100") = "ESPCESMMXXX" 'ESPC - Banco Español de Crédito (Banesto) (comprado a Banco Hipotecario)
        array_codigos_BIC("0101") = "CAIXESBBXXX" 'CABN - Caixa d'Estalvis i Pensions de Barcelona (La Caixa)
        array_codigos_BIC("0102") = "BBVAESMMXXX" 'BBVA - Banco Bilbao Vizcaya Argentaria
        array_codigos_BIC("0103") = "BARCESMMXXX" 'BARC - Barclays Bank, SAU
        array_codigos_BIC("0104") = "BBVAESMMXXX" 'BBVA - Banco Bilbao Vizcaya Argentaria
        array_codigos_BIC("0107") = "BNPAESMSXXX" 'BNPA - Banque Nationale de Paris
        array_codigos_BIC("0108") = "SOGEESMMXXX" 'SOGE - Societe Generale S.A.
        array_codigos_BIC("0109") = "ESPCESMMXXX" 'ESPC - Banco Español de Crédito (BANESTO)
        array_codigos_BIC("0112") = "BSABESBBXXX" 'BSAB - Banco Santander Barcelona
        array_codigos_BIC("0114") = "CAIXESBBXXX" 'CABN - Caixa d'Estalvis i Pensions de Barcelona La Cai
        array_codigos_BIC("0118") = "BSABESBBXXX" 'BSAB - Banco de Santander Barcelona
        array_codigos_BIC("0119") = "BSABESBBXXX" 'BSAB - Banco de Santander Barcelona (comprado a Argentaria)
        array_codigos_BIC("0122") = "CITIES2XXXX" 'CITI - Banco española de Crédito (BANESTO)La Caixa (
        array_codigos_BIC("0124") = "CESCESBBXXX" 'CESC - Caixa d'Estalvis de Catalunya
        array_codigos_BIC("0125") = "BAOFESM1XXX" 'BAOF - Banco AlcalaBankinter
        array_codigos_BIC("0127") = "BBVAESMMXXX" 'BBVA - Banco Bilbao Vizcaya Argentaria (comprado al Banco Meridional)
        array_codigos_BIC("0128") = "BKBKESMMXXX" 'BKBK - Bankinter, S.A.
        array_codigos_BIC("0130") = "CGDIESMMXXX" 'CGDI - Caixa Geral de Depositos, Sucursal en Espana
        array_codigos_BIC("0131") = "BESMESMMXXX" 'BESM - Banco Espirito Santo y de la Mediterranea
        array_codigos_BIC("0133") = "MIKBESB1XXX" 'MIKB - Agencia Urquijo, S.A.U.
        array_codigos_BIC("0136") = "AREBESMMXXX" 'AREB - Banco Arabe Español S.A.
        array_codigos_BIC("0137") = "BBVAESMMXXX" 'BBVA - Banco Bilbao Vizcaya Argentaria (comprado al Banco Hipotecario)
        array_codigos_BIC("0138") = "BKOAES22XXX" 'BKOA - Bankoa (Banco Vitalicio de España, SA)
        array_codigos_BIC("0142") = "CAIXESBBXXX" 'CABN - Caixa d'Estalvis i Pensions de Barcelona La Caixa
        array_codigos_BIC("0149") = "BNPAESMSXXX" 'BNPA - Banque Nationale de Paris
        array_codigos_BIC("0151") = "CHASESM3XXX" 'CHAS - JPMorgan Chase Bank , N.A.- Sucursal en España
        array_codigos_BIC("0154") = "BSUIESMMXXX" 'BSUI - Banco Suizo, S.A.
        array_codigos_BIC("0155") = "BRASESMMXXX" 'BRAS - Banco do Brasil, S.A.
        array_codigos_BIC("0156") = "ABNAESMMXXX" 'ABNA - ABN Amro Bank, N.V.
        array_codigos_BIC("0159") = "COBAESMXXXX" 'COBA - Commerzbank Aktiengeselschaft
        array_codigos_BIC("0160") = "BOTKESMXXXX" 'BOTK - Deutsche Bank Trust Company Delaware
        array_codigos_BIC("0162") = "MIDLESMMXXX" 'MIDL - Midland Bank, S.A.
        array_codigos_BIC("0167") = "GEBAESMMXXX" 'GEBA - General de Banca
        array_codigos_BIC("0168") = "BBRUESMXXXX" 'BBRU - Bruxelles Lambert
        array_codigos_BIC("0169") = "NACNESMMXXX" 'NACN - Banco Nacional de Credito S.A.
        array_codigos_BIC("0182") = "BBVAESMMXXX" 'BBVA - Banco Bilbao Vizcaya Argentaria
        array_codigos_BIC("0184") = "BEDFESM1XXX" 'BEDF - Banco de Finanzas e Inversiones S.A.
        array_codigos_BIC("0185") = "BSABESBBXXX" 'BSAB - Banco Santander de los negocios
        array_codigos_BIC("0186") = "BFIVESBBXXX" 'BFIV - Fibanc, S.A.
        array_codigos_BIC("0188") = "ALCLESMMXXX" 'ALCL - Banco de Alcalá, S.A.
        array_codigos_BIC("0190") = "BBPIESMMXXX" 'BBPI - Banco Bilbao Vizcaya Argentaria
        array_codigos_BIC("0196") = "WELAESMMXXX" 'WELA - Banque Privee Edmond de Rothschild Europe, S.
        array_codigos_BIC("0198") = "BCOEESMMXXX" 'BCX
        array_codigos_BIC("0200") = "PRVBESB1XXX" 'PRVB - Banco Privado Valores de Inversion SA
        array_codigos_BIC("0202") = "BBVAESMMXXX" 'BBVA - Banco Bilbao Vizcaya Argentaria (comprado al Banco Hipotecario)
        array_codigos_BIC("0205") = "DEUTESBBXXX" 'DEUT - Deutsche Bank S.A.E.
        array_codigos_BIC("0208") = "CSSOES2SXXX" 'CSSO - Banco Cetelem, S.A.
        array_codigos_BIC("0209") = "BSABESBBXXX" 'BSAB - Banco Santander de los negocios (Banif España S.A.)
        array_codigos_BIC("0210") = "GALEES2GXXX" 'GLEE - Banco Gallego (Citigroup)
        array_codigos_BIC("0216") = "POHIESMMXXX" 'POHI - Popular Hipotecario, S.A.
        array_codigos_BIC("0219") = "BMCEESMMXXX" 'BMCE - Banque Marocaine pour le Commerce et L Industri
        array_codigos_BIC("0220") = "FIOFESM1XXX" 'FIOF - Finanzia banco de crédito, S.A.
        array_codigos_BIC("0224") = "SCFBESMMXXX" 'SCFB - Santander Consumer Finance, S.A.
        array_codigos_BIC("0226") = "UBSWESMMXXX" 'UBSW - UBS Bank, S.A.
        array_codigos_BIC("0227") = "UNOEESM1XXX" 'UNOE - Banco Atlántico, S.A.
        array_codigos_BIC("0229") = "POPLESMMXXX" 'POPL - Banco Popular Hipotecario (comprado al Banco de Castilla)
        array_codigos_BIC("0230") = "BSABESBBXXX" '0230 15/05/2017
        array_codigos_BIC("0232") = "INVLESMMXXX" 'INVL - Intermoney Valores, Sociedad de Valores, SA
        array_codigos_BIC("0233") = "POPIESMMXXX" 'POPI - Popular de Inversiones , S.A.
        array_codigos_BIC("0234") = "CCOCESMMXXX" 'CCOC - Banco Cooperativo del Fondo de Garantía de Dé
        array_codigos_BIC("0235") = "PICHESMMXXX" 'PICH - Pichincha, S.A
        array_codigos_BIC("0237") = "CSURES2CXXX" 'CSUR - Banco Cetelem S.A., Sucursal en España
        array_codigos_BIC("0238") = "PSTRESMMXXX" 'PSTR - Banco Inversis
        array_codigos_BIC("0239") = "EVOBESMMXXX" 'EVOB - Banco Evo
        ' In a BIC, a final "XXX" stands for the institution's main office. Other three-character
        ' endings, such as "086" here, name a specific branch, so these values are not
        ' interchangeable with the "XXX" form.
        array_codigos_BIC("0486") = "CECAESMM086" 'CECA - Confederación Español de Cajas de Ahorros (vales banco)
        array_codigos_BIC("0487") = "GBMNESMMXXX" 'GBMN - Grupo Banamex
        array_codigos_BIC("0490") = "CAIXESBBXXX" 'CABN - Caixa d'Estalvis i Pensions de Barcelona La Ca
        array_codigos_BIC("1001") = "BBVAESMMXXX" 'BBVA - Banco Bilbao Vizcaya y Barcelona
        array_codigos_BIC("1004") = "BBVAESMMXXX" 'BBVA - Banco Bilbao Vizcaya y Barcelona
        array_codigos_BIC("1005") = "BBVAESMMXXX" 'BBVA - Banco Bilbao Vizcaya y Barcelona
        array_codigos_BIC("1301") = "BBVAESMMXXX" 'BBVA - Banco Bilbao Vizcaya y Barcelona
        array_codigos_BIC("1302") = "BBVAESMMXXX" 'BBVA - Banco Bilbao Vizcaya y Barcelona
        array_codigos_BIC("1460") = "CRESESMMXXX" 'CRES - Credifimo
        array_codigos_BIC("1465") = "INGDESMMXXX" 'INGD - Banco INGBANK N.V.
        array_codigos_BIC("1469") = "BBVAESMMXXX" 'BBVA - Banco Bilbao Vizcaya Argentaria
        array_codigos_BIC("1474") = "CITIESMXXXX" 'CITI - Citibank España, S.A.
        array_codigos_BIC("1480") = "VOWAES21XXX" 'VOWA - Volkswagen Bank GmbH
        array_codigos_BIC("1484") = "ESPCESMMXXX" 'ESPC - Banco Español de Crédito (BANESTO)
        array_codigos_BIC("1485") = "BOFAES2XXXX" 'BOFA - Bank of America Europe Limited
        array_codigos_BIC("1490") = "SELFESMMXXX" 'SELF - Targobank S.A.
        array_codigos_BIC("1491") = "TRIOESMMXXX" 'TRIO - Banco Triodos, S.A.
        array_codigos_BIC("1494") = "BCITESMMXXX" 'BCIT - Banco de Crédito Social Cooperativo
        array_codigos_BIC("1513") = "CGDIESMMXXX" 'CGDI - Caixa Geral de Depositos, SA
        array_codigos_BIC("1524") = "UBIBESMMXXX" 'UBIB - United Bank of India
        array_codigos_BIC("1534") = "KBLXESMMXXX" 'KBLX - Kutxabank S.A.
        array_codigos_BIC("1544") = "BACAESMMXXX" 'BACA - Barclays Bank, SA
        array_codigos_BIC("1545") = "AGRIESMMXXX" 'AGRI - Caja Rural de Aragon
        array_codigos_BIC("2000") = "CECAESMMXXX" 'CECA - Confederacion Española de Cajas de Ahorro de E
        array_codigos_BIC("2001") = "CECAESMM105" 'CECA - Garanti Bank New York
        array_codigos_BIC("2005") = "BSABESBBXXX" 'BSAB - BSN Banco
        array_codigos_BIC("2006") = "UCJAES2MXXX" 'UCJA - Unicaja - Banco, S.A.U.
        array_codigos_BIC("2007") = "UCJAES2MXXX" 'UCJA - Unicaja
        array_codigos_BIC("2010") = "CECAESMM010" 'CECA - Banco de Credito Local
        array_codigos_BIC("2010") = "CECAESMM086" 'CECA - Banco de Credito Local
        array_codigos_BIC("2011") = "CAIXESBBXXX" 'CABN - Caixa de Aforr. Provincial de Alava La Caixa
        array_codigos_BIC("2012") = "CAIXESBBXXX" 'CABN - La Caixa
        array_codigos_BIC("2013") = "CESCESBBXXX" 'CESC - Caisse d´Estalvis e Pensions de Catalunya
        array_codigos_BIC("2015") = "BASKES2BXXX" 'BASK - Banco de la Pequeña y Mediana Empresa del Paí
        array_codigos_BIC("2016") = "BASKES2BXXX" 'BASK - Banco de la Pequeña y Mediana Empresa del Paí
        array_codigos_BIC("2017") = "CECAESMM017" 'CECA - Confederacion Española de Cajas de Ahorros
        array_codigos_BIC("2017") = "CECAESMM086" 'CECA - Confederacion Española de Cajas de Ahorros
        array_codigos_BIC("2018") = "CAIXESBBXXX" 'CABN - Caixa Catalunya
        array_codigos_BIC("2019") = "CECAESMM099" 'CECA - Confederacion Española de Cajas de Ahorros
        array_codigos_BIC("2020") = "UCJAES2MXXX" 'UCJA - Union del Pueblo Navarro
        array_codigos_BIC("2021") = "CAHMESMMXXX" 'CAHM - Caja de Ahorro y Monte de Piedad de Madrid
        array_codigos_BIC("2022") = "CAHMESMMXXX" 'CAHM - Caja de Ahorro y Monte de Piedad de Madrid
        array_codigos_BIC("2024") = "CSURES2CXXX" 'CSUR - Caja Castilla Duero
        array_codigos_BIC("2025") = "CSURES2CXXX" 'CSUR - Caja de Zaragoza
        array_codigos_BIC("2028") = "CECAESMM105" 'CECA - Confederacion Española de Cajas de Ahorros
        array_codigos_BIC("2030") = "CAIXESBBXXX" 'CABN - Caixa Catalunya
        array_codigos_BIC("2031") = "CECAESMM031" 'CECA - Confederacion Española de Cajas de Ahorros (v
        array_codigos_BIC("2032") = "CAIXESBBXXX" 'CABN - Caixa d´Estalvis de Terrassa
        array_codigos_BIC("2033") = "CAIXESBBXXX" 'CABN - Caixa Sabadell
        array_codigos_BIC("2034") = "CAIXESBBXXX" 'CABN - Caixa Manlleu
        array_codigos_BIC("2035") = "CSPAES2LXXX" 'CSPA - CSPA Entidad de Pago Electrónico S.A.
        array_codigos_BIC("2037") = "CAHMESMMXXX" 'CAHM - Caja de Ahorro y Monte de Piedad de Madrid
        array_codigos_BIC("2038") = "CAHMESMMXXX" 'CAHM - Caja de Ahorro y Monte de Piedad de Madrid
        array_codigos_BIC("2039") = "UCJAES2MXXX" 'UCJA - Caja de Ahorros y Monte de Piedad Municipal de
        array_codigos_BIC("2040") = "BBVAESMMXXX" 'BBVA - Banco Bilbao Vizcaya Argentaria
        array_codigos_BIC("2041") = "CESCESBBXXX" 'CESC - Caixa d'estalvis Comarcal de Manlleu
        array_codigos_BIC("2042") = "CAHMESMMXXX" 'CAHM - Caja de Ahorro y Monte de Piedad de Madrid
        array_codigos_BIC("2043") = "CECAESMM043" 'CECA - Confederacion Española de Cajas de Ahorros
        array_codigos_BIC("2045") = "CECAESMM045" 'CECA - Confederacion Española de Cajas de Ahorros
        array_codigos_BIC("2046") = "CAGLESMMXXX" 'CAGL - Caminos Servicios Financieros S.L. E.F.C.
        array_codigos_BIC("2048") = "CECAESMM048" 'CECA - Confederacion Española de Cajas de Ahorros
        array_codigos_BIC("2049") = "CSPAES2LXXX" 'CSPA - Compañia Sevillana de Electricidad S.A
        array_codigos_BIC("2051") = "CECAESMM051" 'CECA - Confederacion Española de Cajas de Ahorros
        array_codigos_BIC("2052") = "CAHMESMMXXX" 'CAHM - Caja de Ahorro y Monte de Piedad de Madrid
        array_codigos_BIC("2053") = "CAIXESBBXXX" 'CABN - Caixa Catalunya
        array_codigos_BIC("2054") = "CAIXESBBXXX" 'CABN - La Caixa
        array_codigos_BIC("2055") = "CECAESMM099" 'CECA - Confederacion Española de Cajas de Ahorros
        array_codigos_BIC("2056") = "CECAESMM056" 'CECA - Confederacion Española de Cajas de Ahorros
        array_codigos_BIC("2057") = "CAGLESMMXXX" 'CAGL - Caixa Geral
        array_codigos_BIC("2058") = "UCJAES2MXXX" 'UCJA - Caja de Badajoz
        array_codigos_BIC("2059") = "BBVAESMMXXX" 'BBVA - Banco Bilbao Vizcaya y Barcelona
        array_codigos_BIC("2060") = "CAHMESMMXXX" 'CAHM - Caja de Ahorro y Monte de Piedad de Madrid
        array_codigos_BIC("2061") = "CSSOES2SXXX" 'CSSO - Banco Cetelem S.A.
        array_codigos_BIC("2062") = "BASKES2BXXX" 'BASK - Banco de la Pequeña y Mediana Empresa del Paí
        array_codigos_BIC("2063") = "BASKES2BXXX" 'BASK - Banco de la Pequeña y Mediana Empresa del Paí
        array_codigos_BIC("2065") = "CAIXESBBXXX" 'CABN - Caixa d'Estalvis Comarcal del Penedes
        array_codigos_BIC("2066") = "CECAESMM066" 'CECA - Confederacion Española de Cajas de Ahorros
        array_codigos_BIC("2068") = "CAHMESMMXXX" 'CAHM - Caja Ahorros y Monte Piedad de Madrid
        array_codigos_BIC("2069") = "CAHMESMMXXX" 'CAHM - Caja de Ahorro y Monte de Piedad de Madrid
        array_codigos_BIC("2070") = "CAIXESBBXXX" 'CABN - Caixa Laietana
        array_codigos_BIC("2071") = "CAIXESBBXXX" 'CABN - Caixa Catalunya
        array_codigos_BIC("2072") = "CSSOES2SXXX" 'CSSO - Cetelem de Servicios Financieros SA
        array_codigos_BIC("2073") = "CESCESBBXXX" 'CESC - Caixa Sabadell
        array_codigos_BIC("2074") = "BBVAESMMXXX" 'BBVA - Banco Bilbao Vizcaya Argentaria
        array_codigos_BIC("2075") = "CECAESMM105" 'CECA - Confederacion Española de Cajas de Ahorros
        array_codigos_BIC("2076") = "BSABESBBXXX" 'BSAB - Banco Santander de los Negocios S.A.
        array_codigos_BIC("2077") = "CAHMESMMXXX" 'CAHM - Caja de Ahorro y Monte de Piedad de Madrid
        array_codigos_BIC("2078") = "CSPAES2LXXX" 'CSPA - CSPA Card Sociedad de Procedimientos de Pago S
        array_codigos_BIC("2079") = "CSPAES2LXXX" 'CSPA - CSPA Card Sociedad de Procedimientos de Pago S
        array_codigos_BIC("2080") = "CAGLESMMXXX" 'CAGL - Caminos Servicios Financieros S.L.
        array_codigos_BIC("2081") = "BSABESBBXXX" 'BSAB - Banco de Santander Central Hispano
        array_codigos_BIC("2082") = "BASKES2BXXX" 'BASK - Banco de la Pequeña y Mediana Empresa del Paí
        array_codigos_BIC("2083") = "BASKES2BXXX" 'BASK - Banco de la Pequeña y Mediana Empresa del Paí
        array_codigos_BIC("2084") = "CSPAES2LXXX" 'CSPA - CSPA CARD EFC S.A.
        array_codigos_BIC("2085") = "CAZRES2ZXXX" 'CAZR - Caja de Ahorros de Zaragoza, Aragón y Rioja
        array_codigos_BIC("2086") = "CECAESMM086" 'CECA - Confederacion Española de Cajas de Ahorros
        array_codigos_BIC("2088") = "BBVAESMMXXX" 'BBVA - Banco Bilbao Vizcaya Argentaria
        array_codigos_BIC("2089") = "CECAESMM031" 'CECA - Confederacion Española de Cajas de Ahorros
        array_codigos_BIC("2090") = "BSABESBBXXX" 'BSAB - BANCO DE SANTANDER S.A.
        array_codigos_BIC("2091") = "CAGLESMMXXX" 'CAGL - CAMINOS SERVICIOS FINANCIEROS, S.L.
        array_codigos_BIC("2092") = "UCJAES2MXXX" 'UCJA - CAIXA DE SABADELL
        array_codigos_BIC("2093") = "BSABESBBXXX" 'BSAB - BANCO SANTANDER DE LOS NEGOCIOS
        array_codigos_BIC("2094") = "CAHMESMMXXX" 'CAHM - CAJA INGENIEROS
        array_codigos_BIC("2095") = "BASKES2BXXX" 'BASK - BANCO DE SANTANDER DE NEGOCIOS S.A.
        array_codigos_BIC("2096") = "CSPAES2LXXX" 'CSPA - CSPA CARD E.F.C.
        array_codigos_BIC("2097") = "BASKES2BXXX" 'BASK - Banco Gallego (Grupo Santander)
        array_codigos_BIC("2098") = "CAIXESBBXXX" 'CABN - CAIXA DE SABADELL
        array_codigos_BIC("2099") = "CECAESMM099" 'CECA - CECABANK
        array_codigos_BIC("2100") = "CAIXESBBXXX" 'CABN - Caja Caminos
        array_codigos_BIC("2101") = "BASKES2BXXX" 'BASK - CAIXA SABADELL S.A.
        array_codigos_BIC("2102") = "BSABESBBXXX" 'BSAB - SANTANDERUK PLC -CORPORAC
        array_codigos_BIC("2103") = "UCJAES2MXXX" 'UCJA - BBVA
        array_codigos_BIC("2104") = "CSSOES2SXXX" 'CSSO - CAIXA DE SABADELL
        array_codigos_BIC("2105") = "CECAESMM105" 'CECA - CECABANK-ASISA E.F.C.
        array_codigos_BIC("2106") = "CAIXESBBXXX" 'CABN -   CaixaESBB
        array_codigos_BIC("2107") = "BBVAESMMXXX" 'BBVA - LOGIC CARD
        array_codigos_BIC("3001") = "BCOEESMM001" 'BCOE - Empresa Municipal de la Vivienda y Suelo de Te
        array_codigos_BIC("3005") = "BCOEESMM005" 'BCOE - Caja Municipal de Huesca
        array_codigos_BIC("3007") = "BCOEESMM007" 'BCOE - Caja Municipal de Burgos
        array_codigos_BIC("3008") = "BCOEESMM008" 'BCOE - Monte de Piedad y Caja General de Ahorros de
        array_codigos_BIC("3009") = "BCOEESMM009" 'BCOE - Caja de Ahorros y Monte de Piedad Municipal d
        array_codigos_BIC("3016") = "BCOEESMM016" 'BCOE - Sercamanc Pamplona
        array_codigos_BIC("3017") = "BCOEESMM017" 'BCOE - Caja Murcia y Sercamanc
        array_codigos_BIC("3018") = "BCOEESMM018" 'BCOE - Caja Rural de Caspe
        array_codigos_BIC("3020") = "BCOEESMM020" 'BCOE - Caja Rural de Cuenca
        array_codigos_BIC("3021") = "BCOEESMM191" 'BCOE - Caja Rural Comarcal Benavente-Valderas
        array_codigos_BIC("3022") = "BCOEESMM060" 'BCOE - Caja Rural de Alicante
        array_codigos_BIC("3023") = "BCOEESMM023" 'BCOE - Caja Rural de Toledo
        array_codigos_BIC("3024") = "BAOFESM1XXX" 'BAOF - Banco Alcala Entidad de Pago Electronico S.A.
        array_codigos_BIC("3025") = "CDENESBBXXX" 'CDEN - La Cartuja Sevilla
        array_codigos_BIC("3029") = "CCRIES2A029" 'CCRI - Caja Rural de Jaen
        array_codigos_BIC("3035") = "CLPEES2MXXX" 'CLPE - Eurocaja de Tarjetas de Credito E.F.C. S.A.
        array_codigos_BIC("3045") = "CCRIES2A045" 'CCRI - CAJA RURAL CASTILLA-LA MANCHA
        array_codigos_BIC("3054") = "CCRIES2AXXX" 'CCRI - Caja Rural de Burgos (Card and More)
        array_codigos_BIC("3056") = "BCOEESMM190" 'BCOE - Banco  Cooperativo Español S.A.
        array_codigos_BIC("3057") = "CCRIES2AXXX" 'CCRI - Caja Rural de Gran Canaria
        array_codigos_BIC("3058") = "CCRIES2AXXX" 'CCRI - Banco Cooperativo Español
        array_codigos_BIC("3059") = "BCOEESMM059" 'BCOE - Caja Rural de Alginet
        array_codigos_BIC("3060") = "BCOEESMM060" 'BCOE - Caja Rural Central SCC
        array_codigos_BIC("3061") = "CCRIES2AXXX" 'CCRI - Caixa de Crèdit del Maestre
        array_codigos_BIC("3062") = "BCOEESMM190" 'BCOE - Caja Rural de Gipuzkoa
        array_codigos_BIC("3063") = "BCOEESMM063" 'BCOE - Caja Rural de Granada
        array_codigos_BIC("3064") = "BCOEESMM190" 'BCOE - Caja Laboral Popular Coop. Credito
        array_codigos_BIC("3065") = "BCOEESMM187" 'BCOE - Caja Rural de Soria
        array_codigos_BIC("3066") = "BCOEESMM191" 'BCOE - Caja Rural del Duero
        array_codigos_BIC("3067") = "BCOEESMM067" 'BCOE - Caja Rural de Navarra
        array_codigos_BIC("3068") = "CAGLESMMXXX" 'CAGL - Banco Caminos
        array_codigos_BIC("3069") = "CAZRES2ZXXX" 'CAZR - Banque Populaire Occitane S.A.
        array_codigos_BIC("3070") = "BCOEESMM070" 'BCOE - Caja Rural de Albacete Ciudad Real y Cuenca
        array_codigos_BIC("3072") = "CCRIES2AXXX" 'CCRI - Caja Rural y Servicios Financieros, S.C.C.
        array_codigos_BIC("3076") = "BCOEESMM076" 'BCOE - CAJA RURAL DE NUESTA SRA. DE
        array_codigos_BIC("3078") = "BCOEESMM060" 'BCOE - CAJA RURAL DE ALICANTE, S.C.C.V.
        array_codigos_BIC("3079") = "BCOEESMM187" 'BCOE - CAJA RURAL DE INIESTA SCCV
        array_codigos_BIC("3080") = "BCOEESMM080" 'BCOE - ABANCA
        array_codigos_BIC("3081") = "BCOEESMM081" 'BCOE - CAJAMAR CAJA RURAL
        array_codigos_BIC("3082") = "CCRIES2AXXX" 'CCRI - CAJA RURAL DE ALBACETE, CIUDAD REAL Y CUENCA
        array_codigos_BIC("3083") = "CCRIES2AXXX" 'CCRI - CAJA RURAL DE ALBACETE, CIUDAD REAL Y CUENCA
        array_codigos_BIC("3084") = "CVRVES2BXXX" 'CVRV - BANCO COOPERATIVO ESPAÑOL S.A.
        array_codigos_BIC("3085") = "BCOEESMM085" 'BCOE - BANCA CÍVICA
        array_codigos_BIC("3089") = "BCOEESMM089" 'BCOE - CAJA RURAL GIPUZKOA S. COOP. DE CRÉDITO
        array_codigos_BIC("3092") = "BCOEESMM191" 'BCOE - CAJA RURAL DE SALAMANCA, CREDIT COOPERATIU
        array_codigos_BIC("3093") = "BCOEESMM191" 'BCOE - CAJA RURAL DE BENAVENTE MAYOR
        array_codigos_BIC("3094") = "CCRIES2AXXX" 'CCRI - CAJA RURAL DE GUADALAJARA
        array_codigos_BIC("3095") = "CCRIES2A095" 'CCRI - CAJA RURAL DE ZAFRA/RIO BODIION/ FREGENAL/ HN
        array_codigos_BIC("3096") = "BCOEESMM096" 'BCOE - CAJA RURAL VALENCIA
        array_codigos_BIC("3098") = "BCOEESMM098" 'BCOE - CAJA RURAL DE EXTREMADURA
        array_codigos_BIC("3102") = "BCOEESMM102" 'BCOE - CAJA RURAL MEDINACELI SO
        array_codigos_BIC("3102") = "CCRIES2A102" 'CCRI - CAJA RURAL MEDINACELI SO
        array_codigos_BIC("3104") = "BCOEESMM104" 'BCOE - CAIXA BANC (ANTES CAIXA RURAL DE BALEARES)
        array_codigos_BIC("3105") = "CCRIES2A105" 'CCRI - CAJA DE CREDITO DE LA I.Y.C. DE VILLAFRANCA DE
        array_codigos_BIC("3108") = "CCRIES2AXXX" 'CCRI - BCE, GRUPO CAJA RURAL
        array_codigos_BIC("3110") = "CCRIES2A110" 'CCRI - CAJA RURAL DE ASTURIAS
        array_codigos_BIC("3110") = "BCOEESMM110" 'BCOE - CAJA RURAL DE ASTURIAS
        array_codigos_BIC("3111") = "BCOEESMM111" 'BCOE - SEGURCAIXA ADESLAS
        array_codigos_BIC("3112") = "CCRIES2A112" 'CCRI - CAJA RURAL DE CANARIAS
        array_codigos_BIC("3113") = "BCOEESMM113" 'BCOE - CAJA RURAL SAN AMBROSIO DE VELEZ MALAGA
        array_codigos_BIC("3114") = "CCRIES2AXXX" 'CCRI - CAJA RURAL DE NULLES
        array_codigos_BIC("3115") = "BCOEESMM115" 'BCOE - CAJA RURAL DE ARAGON
        array_codigos_BIC("3116") = "BCOEESMM116" 'BCOE - CAJA RURAL DE GALICIA, S.C.C. DE CRED.
        array_codigos_BIC("3117") = "BCOEESMM117" 'BCOE - CAJA RURAL DE VINACLEROS
        array_codigos_BIC("3118") = "CCRIES2A118" 'CCRI - CAJA RURAL DE CASTELLÓ
        array_codigos_BIC("3119") = "CCRIES2A119" 'CCRI - CAJA RURAL DE LA MERIDIONAL
        array_codigos_BIC("3121") = "CCRIES2A121" 'CCRI - Caja de Crédito de los Pequeños Propietarios
        array_codigos_BIC("3123") = "CCRIES2A123" 'CCRI - CAJA R. DE CAMPOLIVER SCC
        array_codigos_BIC("3127") = "BCOEESMM127" 'BCOE - CAJA RURAL DE LA SAMARITANA DE MAGAZ
        array_codigos_BIC("3128") = "BCOEESMM190" 'BCOE - CAJA RURAL DE BURGOS
        array_codigos_BIC("3129") = "BCOEESMM191" 'BCOE - CAJA RURAL DE ZAMORA
        array_codigos_BIC("3130") = "BCOEESMM130" 'BCOE - Caja Rural de Ontinyent SCCV
        array_codigos_BIC("3131") = "CCRIES2AXXX" 'CCRI - Caja Rural de Utrera
        array_codigos_BIC("3134") = "BCOEESMM134" 'BCOE - Caja Rural de Rosal de la Frontera
        array_codigos_BIC("3135") = "CCRIES2A135" 'CCRI - CAJA RURAL NTRA. SRA. DEL RODEO
        array_codigos_BIC("3137") = "CCRIES2AXXX" 'CCRI - CAJA RURAL JUAN XXIII
        array_codigos_BIC("3138") = "BCOEESMM138" 'BCOE - CAJA RURAL NTRA. SRA. DE LAS VICTORIAS
        array_codigos_BIC("3140") = "BCOEESMM140" 'BCOE - CAJA RURAL CASINOS
        array_codigos_BIC("3141") = "CESCESBBXXX" 'CESC - CAJA RURAL DE TARANCÓN
        array_codigos_BIC("3144") = "BCOEESMM144" 'BCOE - CAJA RURAL DE GUISSONA
        array_codigos_BIC("3146") = "CCCVESM1XXX" 'CCCV - ENTIDAD DE PAGO ELECTRÓNICO ALTERNATIVO, SA (E
        array_codigos_BIC("3147") = "CCRIES2AXXX" 'CCRI - CAJA RURAL DE AYAMONTE
        array_codigos_BIC("3150") = "BCOEESMM150" 'BCOE - ENTIDAD DE PAGO ELECTRÓNICO RURAL, SA
        array_codigos_BIC("3152") = "CCRIES2A152" 'CCRI - CAJA RURAL DEL SUR CENTRAL
        array_codigos_BIC("3157") = "CCRIES2A157" 'CCRI - Caja Rural de Salamanca
        array_codigos_BIC("3159") = "BCOEESMM159" 'BCOE - CAJA RURAL DE ALQUERÍAS DEL NIÑO PERDIDO
        array_codigos_BIC("3160") = "CCRIES2A160" 'CCRI - CAJA RURAL DE ELCHE
        array_codigos_BIC("3161") = "BCOEESMM060" 'BCOE - CAJA RURAL NTRA SRA DEL ROSARIO DE MORATALLA
        array_codigos_BIC("3162") = "BCOEESMM162" 'BCOE - CAJA RURAL DE MAELLA, SCCV
        array_codigos_BIC("3163") = "CCRIES2AXXX" 'CCRI - CAJA RURAL LA PRIMITIVA
        array_codigos_BIC("3165") = "CCRIES2A165" 'CCRI - CAJA RURAL SAN JOSE DE ALMANSA, SCC
        array_codigos_BIC("3166") = "BCOEESMM166" 'BCOE - CAJA RURAL DE BALEARES
        array_codigos_BIC("3167") = "CCRIES2AXXX" 'CCRI - CAJA RURAL NUESTRA SEÑORA DE LAS ANGUSTIAS SC
        array_codigos_BIC("3171") = "BCOEESMM191" 'BCOE - CAJA RURAL DE TOROLA,SCCV
        array_codigos_BIC("3172") = "CCOCESMMXXX" 'CCOC - UNICAJA BANCO, SA
        array_codigos_BIC("3174") = "BCOEESMM174" 'BCOE - CAJA RURAL DE ALBALAT DELS SORELLS
        array_codigos_BIC("3177") = "CCRIES2AXXX" 'CCRI - CAJA RURAL NTRA. SRA. DE LOS DOLORES DE AGLAD
        array_codigos_BIC("3177") = "BCOEESMM177" 'BCOE - CAJA RURAL DE CASTALLA
        array_codigos_BIC("3179") = "CCRIES2A179" 'CCRI - CAJA DE CRÉDITO AL COOPERATIVO DE CHILLA SCC
        array_codigos_BIC("3181") = "CCRIES2AXXX" 'CCRI - CAJA RURAL DE ALGEMESI  SCCV
        array_codigos_BIC("3183") = "CASDESBBXXX" 'CASD - NOVO BANCO
        array_codigos_BIC("3186") = "CCRIES2A186" 'CCRI - CAJA RURAL DE TURIS SCV
        array_codigos_BIC("3187") = "BCOEESMM187" 'BCOE - CAJA RURAL DE VILLAR DE ARNEDO
        array_codigos_BIC("3188") = "CCRIES2AXXX" 'CCRI - CAJA RURAL DE CHESTE SCV
        array_codigos_BIC("3189") = "BCOEESMM191" 'BCOE - CAJA RURAL DE GRANADA, SC DE CREDITO
        array_codigos_BIC("3190") = "BCOEESMM190" 'BCOE - CAJA RURAL DE VILLAMALEA SCCV
        array_codigos_BIC("3191") = "BCOEESMM191" 'BCOE - CAJA RURAL DE MIRAT SCCV
        ' 9000 is the highest code set. All other codes up to 9999 keep the empty string from the
        ' first loop.
        array_codigos_BIC("9000") = "ESPBESMMXXX" 'ESPB - Banco de España
    End Sub

End Module
