''' <summary>
''' Runs a database backup and restore flow through Mld_Backups. A copy calls BackupBase and then
''' shows the restore button. A restore asks for confirmation, then opens a file dialog limited to
''' .sql files. The FileOk handler stores the chosen path in szFile and only then shows
''' Btn_Restaurar, whose click passes that path to RestoreBase and closes the form.
''' </summary>
Public Class FrmCopiaSegurida
    ''' <summary>
    ''' Empty until FileOk stores a path; while empty, Btn_Restaurar_Click returns without
    ''' restoring.
    ''' </summary>
    Dim szFile As String
    Private Sub FrmCopiaSegurida_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.CenterToParent()
        Frame1.Visible = False
        Label1.Visible = False
    End Sub

    Private Sub BtnCopia_Click(sender As System.Object, e As System.EventArgs) Handles BtnCopia.Click
        ' Both restore buttons stay hidden while the copy runs; only Btn_Restore comes back
        ' afterwards.
        Btn_Restore.Visible = False
        Btn_Restaurar.Visible = False
        Label1.Visible = True
        Cursor = Cursors.WaitCursor
        Mld_Backups.BackupBase()
        Cursor = Cursors.Default
        Label1.Visible = False
        Btn_Restore.Visible = True
        MsgBox("COPIA REALIZADA. El archivo ha sido salvado en el directorio c:\drasara\MySql_backups, con sufijo fecha y hora de realización de la copia. ATENCION: salva los archivos del directorio mencionado en un lugar seguro (google drive, dropbox, etc.)", MsgBoxStyle.Information, "atención")
    End Sub

    Private Sub Btn_Restore_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Restore.Click
        BtnCopia.Visible = False
        Btn_Restore.Enabled = False
        Frame1.Visible = True
        Dim ret As MsgBoxResult = MsgBox("ATENCION!!!: Este proceso SUSTITUIRA todos los datos que tienes actualmente en la  BASE DE DATOS por los contenidos en la copia de seguridad elegida. PUEDES PERDER DATOS. ¿Quieres continuar?", MsgBoxStyle.YesNo, "ATENCION")
        ' Answering No closes the whole form instead of returning to the copy step.
        If ret = MsgBoxResult.No Then
            Me.Close()
            Exit Sub
        End If
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "Ficheros sql|*.sql"
        OpenFileDialog1.Title = "Selecciona fichero sql"
        OpenFileDialog1.InitialDirectory = "c:\drasara\MySql_backups"
        ' The dialog's result is not read here; a cancel never raises FileOk, so the restore
        ' button stays hidden.
        OpenFileDialog1.ShowDialog()
    End Sub
    Private Sub OpenFileDialog1_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        szFile = ""
        szFile = OpenFileDialog1.FileName
        If szFile <> "" Then
            Label2.Text = "Fichero elegido: " & szFile
            Btn_Restaurar.Visible = True
        End If
    End Sub

    Private Sub Btn_Restaurar_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Restaurar.Click
        If szFile = "" Then Exit Sub
        Cursor = Cursors.WaitCursor
        ' RestoreBase is called directly, so the wait cursor stays until it returns.
        Mld_Backups.RestoreBase(szFile)
        Cursor = Cursors.Default
        MsgBox("Restauracion realizada", MsgBoxStyle.Information, "Atención")
        Me.Close()
    End Sub
End Class
