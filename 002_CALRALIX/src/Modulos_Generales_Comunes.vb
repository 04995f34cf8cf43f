' Routines both programs use, moved here from Modulos_Generales.vb so that one copy is built into
' each (CALRALIX.vbproj and DORBEREL.vbproj compile this file).
Partial Module Modulos_Generales

    ''' <summary>
    ''' Returns one more than the highest sCampoID in sTabla, narrowed by sWhere when given. For
    ''' example, a maximum of 41 gives 42.
    ''' </summary>
    Function Sacar_Maximo_id_Tabla(ByVal sTabla As String, ByVal sCampoID As String, ByVal sWhere As String) As Integer

        Dim iTabla As Integer = 1
        Dim sqltmp As String
        Dim rs As DataTable
        Dim da As System.Data.Odbc.OdbcDataAdapter

        sqltmp = "SELECT MAX(" & sCampoID & ")" & " FROM " & sTabla
        If sWhere <> "" Then
            sqltmp = sqltmp & " WHERE " & sWhere
        End If
        ' This is set before the query so that the error exit below also returns 1.
        Sacar_Maximo_id_Tabla = iTabla

        rs = New DataTable
        Try
            da = New System.Data.Odbc.OdbcDataAdapter(sqltmp, odbcMysql)
            da.Fill(rs)
            da.Dispose()
        Catch myerror As Exception
            MsgBox(", sqltmp = " & sqltmp & ". Err: " & myerror.ToString)
            Exit Function
        End Try

        If rs.Rows.Count > 0 Then
            ' MAX over no matching rows returns one row holding NULL, so an empty table or filter
            ' leaves the result at 1.
            If Not (IsDBNull(rs.Rows(0).Item(0))) Then iTabla = rs.Rows(0).Item(0) + 1
        End If

        rs = Nothing

        Sacar_Maximo_id_Tabla = iTabla

    End Function

    ''' <summary>
    ''' Only controls placed directly on the form, or one level inside a GroupBox, are reset.
    ''' Controls in other containers or nested deeper keep their values.
    ''' </summary>
    Sub Limpiar_Campos_Formulario(ByVal controlForm As Form)

        Dim control As Object
        Dim controlChild As Object
        For Each control In controlForm.Controls
            If TypeOf (control) Is TextBox Then control.Text = ""
            If TypeOf (control) Is ComboBox Then control.selectedindex = -1
            If TypeOf (control) Is CheckBox Then control.checked = False
            If TypeOf (control) Is GroupBox Then
                If control.HasChildren = True Then
                    For Each controlChild In control.Controls
                        If TypeOf (controlChild) Is TextBox Then
                            controlChild.Text = ""
                        End If
                        If TypeOf (controlChild) Is ComboBox Then
                            controlChild.selectedindex = -1
                            controlChild.text = ""
                        End If
                        If TypeOf (controlChild) Is CheckBox Then
                            controlChild.checked = False
                        End If
                    Next controlChild
                End If
            End If

        Next control

    End Sub

    Sub Maximizar_Minimizar_GroupBox(ByVal bMax As Boolean, ByVal ControlForm As Form, ByVal ControlGroupMax As GroupBox, ByVal ControlGroupDcha As GroupBox, ByVal ControlDataGrid As DataGridView)

        ControlGroupMax.BringToFront()

        Dim wControlForm As Short = ControlForm.Width - (ControlGroupMax.Left * 2)

        ' A group more than 100 px narrower than the full width counts as normal size and widens
        ' only when bMax is set. Otherwise it shrinks to end 10 px before ControlGroupDcha,
        ' whatever bMax is. Example: form 1000, Left 10 gives 980; width 500 is under 880, so bMax
        ' widens it to 980.
        If ControlGroupMax.Width < (wControlForm - 100) Then
            If bMax = True Then
                ControlGroupMax.Width = ControlForm.Width - (ControlGroupMax.Left * 2)
            End If
        Else
            ControlGroupMax.Width = ControlGroupDcha.Left - ControlGroupMax.Left - 10
        End If
        ' The grid keeps its left offset as a margin on both sides inside the group.
        ControlDataGrid.Width = ControlGroupMax.Width - (ControlDataGrid.Left * 2)

    End Sub

End Module
