' Two parallel lookups on ADODB.Field.Type: one supplies a placeholder value for a field, the
' other says whether that field counts as numeric. The tables agree case by case: every type given
' the number 0 is classed numeric, and every type given text is not. Any type that neither
' function lists, for example adChapter or adFileTime, gets DBNull.Value and False. Callers can
' therefore pair them, using the second to decide how to treat the value the first produced.
Imports ADODB

Module Modulos_ADOBD

    ''' <summary>
    ''' Returns a boxed value, so numeric types get Integer 0 and text and date types get a String;
    ''' nothing here reads the field's current Value, size or precision.
    ''' </summary>
    Public Function Inicializar_Valores_ADODB(ByVal myField As ADODB.Field) As Object

        Select Case myField.Type

            Case DataTypeEnum.adArray
                Inicializar_Valores_ADODB = 0
            Case DataTypeEnum.adBigInt
                Inicializar_Valores_ADODB = 0
            Case DataTypeEnum.adBinary
                Inicializar_Valores_ADODB = 0
            ' Boolean fields get the number 0 rather than False, and esNumerico_ADODB treats them
            ' as numeric too.
            Case DataTypeEnum.adBoolean
                Inicializar_Valores_ADODB = 0
            ' Every character type (fixed, variable or long, Unicode or not) gets a single space
            ' rather than an empty string.
            Case DataTypeEnum.adBSTR
                Inicializar_Valores_ADODB = " "
            Case DataTypeEnum.adChar
                Inicializar_Valores_ADODB = " "
            Case DataTypeEnum.adWChar
                Inicializar_Valores_ADODB = " "
            Case DataTypeEnum.adCurrency
                Inicializar_Valores_ADODB = 0
            ' The four date/time types get String values, not Date values, each with a different
            ' layout: adDate is slash-separated with the year last, adDBDate is eight digits with
            ' no separators, adDBTime is hours and minutes only, and adDBTimeStamp puts the year
            ' first and adds a time.
            Case DataTypeEnum.adDate
                Inicializar_Valores_ADODB = "01/01/1900"
            Case DataTypeEnum.adDBDate
                Inicializar_Valores_ADODB = "19000101"
            Case DataTypeEnum.adDBTime
                Inicializar_Valores_ADODB = "00:00"
            Case DataTypeEnum.adDBTimeStamp
                Inicializar_Valores_ADODB = "1900/01/01 00:00"
            Case DataTypeEnum.adDecimal
                Inicializar_Valores_ADODB = 0
            Case DataTypeEnum.adDouble
                Inicializar_Valores_ADODB = 0
            Case DataTypeEnum.adEmpty
                Inicializar_Valores_ADODB = 0
            Case DataTypeEnum.adError
                Inicializar_Valores_ADODB = 0
            Case DataTypeEnum.adGUID
                Inicializar_Valores_ADODB = " "
            ' adIDispatch is the one case that returns the text "0" instead of the number, and
            ' esNumerico_ADODB classes it as non-numeric to match.
            Case DataTypeEnum.adIDispatch
                Inicializar_Valores_ADODB = "0"
            Case DataTypeEnum.adInteger
                Inicializar_Valores_ADODB = 0
            Case DataTypeEnum.adIUnknown
                Inicializar_Valores_ADODB = 0
            Case DataTypeEnum.adLongVarBinary
                Inicializar_Valores_ADODB = 0
            Case DataTypeEnum.adLongVarChar
                Inicializar_Valores_ADODB = " "
            Case DataTypeEnum.adLongVarWChar
                Inicializar_Valores_ADODB = " "
            Case DataTypeEnum.adNumeric
                Inicializar_Valores_ADODB = 0
            Case DataTypeEnum.adSingle
                Inicializar_Valores_ADODB = 0
            Case DataTypeEnum.adSmallInt
                Inicializar_Valores_ADODB = 0
            Case DataTypeEnum.adTinyInt
                Inicializar_Valores_ADODB = 0
            Case DataTypeEnum.adUnsignedBigInt
                Inicializar_Valores_ADODB = 0
            Case DataTypeEnum.adUnsignedInt
                Inicializar_Valores_ADODB = 0
            Case DataTypeEnum.adUnsignedSmallInt
                Inicializar_Valores_ADODB = 0
            Case DataTypeEnum.adUnsignedTinyInt
                Inicializar_Valores_ADODB = 0
            Case DataTypeEnum.adUserDefined
                Inicializar_Valores_ADODB = 0
            Case DataTypeEnum.adVarBinary
                Inicializar_Valores_ADODB = 0
            Case DataTypeEnum.adVarChar
                Inicializar_Valores_ADODB = " "
            Case DataTypeEnum.adVarWChar
                Inicializar_Valores_ADODB = " "
            Case DataTypeEnum.adVariant
                Inicializar_Valores_ADODB = 0
            ' Any DataTypeEnum member not listed above, or an unknown code, yields DBNull.Value
            ' rather than raising an error.
            Case Else
                Inicializar_Valores_ADODB = DBNull.Value
        End Select

    End Function


    ''' <summary>
    ''' Returns True exactly where Inicializar_Valores_ADODB returns the number 0. The binary,
    ''' array, variant, user-defined, error and adIUnknown types count as numeric here, so True does
    ''' not mean the field holds a number.
    ''' </summary>
    Public Function esNumerico_ADODB(ByVal myField As ADODB.Field) As Boolean

        Select Case myField.Type

            Case DataTypeEnum.adArray
                esNumerico_ADODB = True
            Case DataTypeEnum.adBigInt
                esNumerico_ADODB = True
            Case DataTypeEnum.adBinary
                esNumerico_ADODB = True
            Case DataTypeEnum.adBoolean
                esNumerico_ADODB = True
            Case DataTypeEnum.adBSTR
                esNumerico_ADODB = False
            Case DataTypeEnum.adChar
                esNumerico_ADODB = False
            Case DataTypeEnum.adCurrency
                esNumerico_ADODB = True
            Case DataTypeEnum.adDate
                esNumerico_ADODB = False
            Case DataTypeEnum.adDBDate
                esNumerico_ADODB = False
            Case DataTypeEnum.adDBTime
                esNumerico_ADODB = False
            Case DataTypeEnum.adDBTimeStamp
                esNumerico_ADODB = False
            Case DataTypeEnum.adDecimal
                esNumerico_ADODB = True
            Case DataTypeEnum.adDouble
                esNumerico_ADODB = True
            Case DataTypeEnum.adEmpty
                esNumerico_ADODB = True
            Case DataTypeEnum.adError
                esNumerico_ADODB = True
            Case DataTypeEnum.adGUID
                esNumerico_ADODB = False
            ' adIDispatch is False, while adIUnknown is True, in step with the text "0" versus the
            ' number 0 from Inicializar_Valores_ADODB.
            Case DataTypeEnum.adIDispatch
                esNumerico_ADODB = False
            Case DataTypeEnum.adInteger
                esNumerico_ADODB = True
            Case DataTypeEnum.adIUnknown
                esNumerico_ADODB = True
            Case DataTypeEnum.adLongVarBinary
                esNumerico_ADODB = True
            Case DataTypeEnum.adLongVarChar
                esNumerico_ADODB = False
            Case DataTypeEnum.adLongVarWChar
                esNumerico_ADODB = False
            Case DataTypeEnum.adNumeric
                esNumerico_ADODB = True
            Case DataTypeEnum.adSingle
                esNumerico_ADODB = True
            Case DataTypeEnum.adSmallInt
                esNumerico_ADODB = True
            Case DataTypeEnum.adTinyInt
                esNumerico_ADODB = True
            Case DataTypeEnum.adUnsignedBigInt
                esNumerico_ADODB = True
            Case DataTypeEnum.adUnsignedInt
                esNumerico_ADODB = True
            Case DataTypeEnum.adUnsignedSmallInt
                esNumerico_ADODB = True
            Case DataTypeEnum.adUnsignedTinyInt
                esNumerico_ADODB = True
            Case DataTypeEnum.adUserDefined
                esNumerico_ADODB = True
            Case DataTypeEnum.adVarBinary
                esNumerico_ADODB = True
            Case DataTypeEnum.adVarChar
                esNumerico_ADODB = False
            Case DataTypeEnum.adVariant
                esNumerico_ADODB = True
            Case DataTypeEnum.adVarWChar
                esNumerico_ADODB = False
            ' adWChar has no case here and lands in Case Else, which still gives False like the
            ' other character types; all other unlisted types also give False.
            Case Else
                esNumerico_ADODB = False
        End Select

    End Function
End Module
