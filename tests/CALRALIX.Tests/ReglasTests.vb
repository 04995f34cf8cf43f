Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Rules the player, president and product jobs rest on: the Conceptos combos with extra
''' items, the date formats, the ids taken from a sport's range.
''' </summary>
Public Class ReglasTests

    <Fact>
    Public Sub Combo_de_conceptos_con_elementos_extra_delante()
        Conectar()
        Using cb As New ComboBox
            ' The extra names and their ids are two comma lists matched by position, placed ahead
            ' of type 24's concepts, whose first one is CLUBES.
            Cargar_Conceptos_Combo(True, cb, 24, "idConcepto", "[TODOS],[Genérico]", "-999999,0")
            Assert.Equal("[TODOS]", cb.Items(0).nombre)
            Assert.Equal(-999999, CInt(cb.Items(0).indice))
            Assert.Equal("[Genérico]", cb.Items(1).nombre)
            Assert.Equal(0, CInt(cb.Items(1).indice))
            Assert.Equal("CLUBES", cb.Items(2).nombre)

            ' With no names, '-1' adds nothing: the first item is concept 1 and the item count
            ' equals the type's rows.
            Cargar_Conceptos_Combo(True, cb, 24, "idConcepto", "", "-1")
            Assert.Equal(1, CInt(cb.Items(0).indice))
            Assert.Equal(CInt(Valor("SELECT COUNT(*) FROM Conceptos WHERE idTipo = 24")), cb.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub Fechas_entre_pantalla_y_base_de_datos()
        ' Formats are written as letter orders: D-M-A is day-month-year with dashes, and AMD is
        ' the compact year-month-day form.
        Assert.Equal("19900315", Formatear_Fechas("15-03-1990", "D-M-A", "AMD"))
        Assert.Equal("15-03-1990", Formatear_Fechas("19900315", "AMD", "D-M-A"))
        ' 2020 is a leap year, so 29 February passes and 30 February fails.
        Assert.True(Fecha_Correcta(True, "FECHA DE NACIMIENTO", "29-02-2020", "DMA", 10, "-", False))
        Assert.False(Fecha_Correcta(True, "FECHA DE NACIMIENTO", "30-02-2020", "DMA", 10, "-", False))
    End Sub

    <Fact>
    Public Sub Id_siguiente_dentro_del_rango_del_deporte()
        Conectar()
        Ejecutar("DELETE FROM Rangos WHERE idDeporte = 997")
        Ejecutar("DELETE FROM Jugadores WHERE idJugador IN (997004, 997500)")
        Ejecutar("INSERT INTO Rangos (Tabla, idDeporte, Desde, Hasta) VALUES ('JUGADORES', 997, 997000, 997099)")
        Try
            ' With range 997000-997099 and no player in it, the first id is the range start,
            ' 997000.
            Assert.Equal(997000, Sacar_Maximo_id_Tabla_con_Rangos("Jugadores", "idJugador", "", "JUGADORES", 997))
            ' Ids above the range (another sport's) do not count.
            Ejecutar("INSERT INTO Jugadores (idJugador, idDeporte, nbJugador) VALUES (997004, 997, 'TESTCAL R1'), (997500, 996, 'TESTCAL R2')")
            ' 997004 is the highest id inside the range, so the next is 997004 + 1 = 997005.
            ' 997500 lies above Hasta and is ignored.
            Assert.Equal(997005, Sacar_Maximo_id_Tabla_con_Rangos("Jugadores", "idJugador", "", "JUGADORES", 997))
        Finally
            Ejecutar("DELETE FROM Jugadores WHERE idJugador IN (997004, 997500)")
            Ejecutar("DELETE FROM Rangos WHERE idDeporte = 997")
        End Try
    End Sub

End Class
