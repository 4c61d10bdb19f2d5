' Offers four actions on the block whose id the caller puts in yIdBloqueio: alter, unblock and
' view open FrmBloqueio with the matching flags, while delete runs here. Unblock first reads
' StatusBloqueio and stops with a message if the block is already released. Delete needs vNivel of
' at least 4 and a Yes answer. It is refused while any bloqueioPallet row still refers to the
' block. Every path except view closes this form afterwards.
Imports ADODB
Public Class FrmChangeBloqueio

    ''' <summary>
    ''' Must be set before BtOk is pressed; every branch uses it to find the block.
    ''' </summary>
    Public yIdBloqueio As Long

    Private Sub BtSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSair.Click
        Me.Close()
    End Sub

    Private Sub FrmChangeBloqueio_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub BtOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtOk.Click

        Dim Cn As Connection
        Dim Rdo As Recordset
        Dim Sql As String


        If RbAlterar.Checked = True Then
            Dim Frm As New FrmBloqueio
            Frm.vAtualizar = True
            Frm.vIdBloqueio = yIdBloqueio
            Frm.ShowDialog()
            Me.Close()
        ElseIf RbDesbloquear.Checked = True Then

            Cn = New Connection
            Cn = ConectarDB()
            Rdo = New Recordset
            Sql = "select StatusBloqueio from bloqueios where idBloqueio = " & Str(yIdBloqueio)
            Rdo.Open(Sql, Cn, 1, -1)
            If Rdo.RecordCount > 0 Then
                ' A null status counts as 0, meaning already unblocked, so the dialog is not
                ' opened.
                If IIf(IsDBNull(Rdo.Fields("StatusBloqueio").Value) = True, 0, Rdo.Fields("StatusBloqueio").Value) = 0 Then
                    Rdo.Close()
                    Rdo = Nothing
                    Cn.Close()
                    Cn = Nothing
                    MsgBox("Ja Desbloqueado", vbCritical)
                    Exit Sub
                End If
            End If

            Rdo.Close()
            Rdo = Nothing
            Cn.Close()
            Cn = Nothing

            Dim Frm As New FrmBloqueio
            Frm.vDesbloquear = True
            Frm.vIdBloqueio = yIdBloqueio
            Frm.ShowDialog()
            Me.Close()
        ElseIf RbExcluir.Checked = True Then

            If vNivel < 4 Then
                MsgBox("Usuario nao habilitado", vbCritical)
                Exit Sub
            End If

            Dim resp As Integer
            resp = MsgBox("Tem certeza?", vbCritical + vbYesNo)
            ' 6 is the value MsgBox returns for Yes.
            If Not resp = 6 Then Exit Sub

            Cn = New Connection
            Cn = ConectarDB()
            Rdo = New Recordset
            Sql = "select idBloqueioPallet from bloqueioPallet where idBloqueio = " & Str(yIdBloqueio)
            Rdo.Open(Sql, Cn, 1, -1)
            ' Any pallet row tied to this block prevents deleting it.
            If Rdo.RecordCount > 0 Then
                Rdo.Close()
                Rdo = Nothing
                Cn.Close()
                Cn = Nothing
                MsgBox("Impossivel cancelar", vbCritical)
                Exit Sub
            End If
            Rdo.Close()
            Rdo = Nothing

            Sql = "delete from bloqueios where idBloqueio = " & Str(yIdBloqueio)
            Cn.Execute(Sql)
            Cn.Close()
            Cn = Nothing
            MsgBox("Excluido", vbInformation)

            Me.Close()


        ElseIf RbVisualiza.Checked = True Then
            Dim Frm As New FrmBloqueio
            Frm.vDesbloquear = False
            Frm.vVisualiza = True
            Frm.vIdBloqueio = yIdBloqueio
            Frm.ShowDialog()
            ' Unlike the other actions, viewing leaves this form open so another action can
            ' follow.
            Exit Sub

        End If


    End Sub
End Class
