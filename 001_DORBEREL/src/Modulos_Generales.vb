Module Modulos_Generales

    ''' <summary>
    ''' Index 1 is the final and higher indexes are earlier rounds, up to 10 (1ª Ronda). Index 0
    ''' holds an empty title.
    ''' </summary>
    Sub Cargar_Titulos_Fases()
        Array_Titulos_Fases(10) = TEXT_PRELIMINAR
        Array_Titulos_Fases(9) = TEXT_256AVOS
        Array_Titulos_Fases(8) = TEXT_128AVOS
        Array_Titulos_Fases(7) = TEXT_SESENTAICUATROAVOS
        Array_Titulos_Fases(6) = TEXT_TREINTAIDOSAVOS
        Array_Titulos_Fases(5) = TEXT_DIECISEISAVOS
        Array_Titulos_Fases(4) = TEXT_OCTAVOS
        Array_Titulos_Fases(3) = TEXT_CUARTOS
        Array_Titulos_Fases(2) = TEXT_SEMIFINALES
        Array_Titulos_Fases(1) = TEXT_FINAL
        Array_Titulos_Fases(0) = ""
    End Sub


    ''' <summary>
    ''' Crea la carpeta sUnidad &amp; sRuta (y las que le falten por encima) si no existe.
    ''' </summary>
    Sub Crear_Directorios(ByVal sUnidad As String, ByVal sRuta As String)

        Dim sCarpeta As String = sUnidad & sRuta

        Try
            If Not System.IO.Directory.Exists(sCarpeta) Then System.IO.Directory.CreateDirectory(sCarpeta)
        Catch ex As Exception
            MsgBox("NO SE PUDO CREAR LA CARPETA " & sCarpeta & ". Err: " & ex.Message, MsgBoxStyle.Critical, "")
        End Try

    End Sub

    ''' <summary>
    ''' Fechas por defecto de la planificacion: la semana en curso, de lunes a domingo, en
    ''' dd-mm-yyyy. Ejemplo: el miercoles 13-03-2024 da 11-03-2024 y 17-03-2024.
    ''' </summary>
    Sub Obtener_Fechas_Desde_Hasta()

        Dim dHoy As Date = My.Computer.Clock.LocalTime.Date
        ' DayOfWeek cuenta el domingo como 0, que aqui es el ultimo dia de la semana.
        Dim dLunes As Date = dHoy.AddDays(-((dHoy.DayOfWeek + 6) Mod 7))

        sFechaDesde = Format(dLunes, "dd-MM-yyyy")
        sFechaHasta = Format(dLunes.AddDays(6), "dd-MM-yyyy")

    End Sub

End Module
