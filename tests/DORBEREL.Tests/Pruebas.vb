Imports System.Reflection

''' <summary>
''' What the DORBEREL tests share: the open database with a fixed user stamp, SQL on it, and
''' Contestador, which answers the program's message boxes from a timer as a user would and keeps
''' their texts.
''' </summary>
Module Pruebas

    Public Sub Abrir_Base()
        Variables_Comunes.iModoTrabajo = MODO_TRABAJO_EN_SERVIDOR
        Assert.True(Abrir_BBDD_MySQL_ODBC("W", Environment.Is64BitProcess))
        sFechaHoy = "20300101" : Nid_Usuario = "0001" : Maquina = "TEST"
    End Sub

    Public Sub Ejecutar(sql As String, ParamArray valores() As Object)
        Dim cmd As New Odbc.OdbcCommand(sql, odbcMysql)
        For Each v As Object In valores
            cmd.Parameters.AddWithValue("?", v)
        Next
        cmd.ExecuteNonQuery()
    End Sub

    Public Function Leer(sql As String, ParamArray valores() As Object) As DataTable
        Dim dt As New DataTable
        Dim da As New Odbc.OdbcDataAdapter(sql, odbcMysql)
        For Each v As Object In valores
            da.SelectCommand.Parameters.AddWithValue("?", v)
        Next
        da.Fill(dt)
        Return dt
    End Function

    ''' <summary>A click on a grid cell (column 0 or the named one), as the mouse gives it (raises CellClick).</summary>
    Public Sub Clic_Celda(dgv As DataGridView, iRow As Integer, Optional sColumna As String = Nothing)
        Dim iCol As Integer = If(sColumna Is Nothing, 0, dgv.Columns(sColumna).Index)
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(dgv, {New DataGridViewCellEventArgs(iCol, iRow)})
    End Sub

    ''' <summary>
    ''' While alive, closes every message box with the given answer and records its text; a second
    ''' timer calls Paso (if given) with each open form, so a test can fill in a modal form. (Two
    ''' timers: Mono does not fire a timer while its own Tick is still running, and a click made in
    ''' Paso may open a message box.)
    ''' </summary>
    Public Class Contestador
        Implements IDisposable

        Public ReadOnly Textos As New List(Of String)
        Public Respuesta As DialogResult = DialogResult.OK
        Public Paso As Action(Of Form)
        Private ReadOnly reloj As New Timer With {.Interval = 100}
        Private ReadOnly relojPaso As New Timer With {.Interval = 150}

        Public Sub New()
            AddHandler reloj.Tick, AddressOf Cerrar_Mensajes
            AddHandler relojPaso.Tick, AddressOf Dar_Paso
            reloj.Start()
            relojPaso.Start()
        End Sub

        Private Sub Cerrar_Mensajes(sender As Object, e As EventArgs)
            For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
                If frm.Visible AndAlso frm.GetType().Name = "MessageBoxForm" Then
                    Textos.Add(CStr(frm.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frm)))
                    frm.DialogResult = Respuesta
                End If
            Next
        End Sub

        Private Sub Dar_Paso(sender As Object, e As EventArgs)
            If Paso Is Nothing Then Exit Sub
            For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
                If frm.Visible AndAlso frm.GetType().Name <> "MessageBoxForm" Then Paso(frm)
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            reloj.Stop() : relojPaso.Stop()
            reloj.Dispose() : relojPaso.Dispose()
        End Sub
    End Class

End Module
