Option Strict Off
Option Explicit On

Imports System.Data.SqlClient

''' <summary>
''' Acceso al sistema: la clave y la contraseña del usuario se buscan en SegUsuarios (BDSeg).
''' Con acceso, modPassword queda en True y se toman los datos del usuario; Cancelar lo deja en
''' False.
''' </summary>
Public Class frmTel_Acceso

    ''' <summary>
    ''' modPassword is cleared on every load, so closing the form any way other than a successful
    ''' Aceptar leaves access denied.
    ''' </summary>
    Private cnnBDSeg As New SqlConnection
    Private cmdUsuario As New SqlCommand
    Private darUsuario As SqlDataReader

    Private Sub frmTel_Acceso_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        modPassword = False
        txtUsuario.Text = ""
        txtPassword.Text = ""
        lblMensaje.Text = ""
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Try
            cnnBDSeg.ConnectionString = modstrCnnBDSEG
            cnnBDSeg.Open()
            ' The key and password go in as parameters, so quotes typed by the user are matched as
            ' text; the key is trimmed but the password is compared exactly as typed.
            cmdUsuario = New SqlCommand("SELECT * FROM SegUsuarios WHERE SegUsuarios_Clave = @Clave AND SegUsuarios_Password = @Password", cnnBDSeg)
            cmdUsuario.Parameters.AddWithValue("@Clave", txtUsuario.Text.Trim)
            cmdUsuario.Parameters.AddWithValue("@Password", txtPassword.Text)
            darUsuario = cmdUsuario.ExecuteReader
            ' Only the first matching row is used; with no match nothing is copied and modPassword
            ' stays False.
            If darUsuario.Read Then
                ' Un campo nulo se toma como "".
                modClaveUsuario = darUsuario("SegUsuarios_Clave").ToString.Trim
                modClaveUsuarioAcceso = modClaveUsuario
                modNombreUsuarioAcceso = darUsuario("SegUsuarios_Nombre").ToString.Trim
                mMisReg = darUsuario("SegUsuarios_MisReg").ToString.Trim
                mZon = darUsuario("SegUsuarios_Zon").ToString.Trim
                mZon1 = darUsuario("SegUsuarios_Zon1").ToString.Trim
                mZon2 = darUsuario("SegUsuarios_Zon2").ToString.Trim
                mZon3 = darUsuario("SegUsuarios_Zon3").ToString.Trim
                mZon4 = darUsuario("SegUsuarios_Zon4").ToString.Trim
                mZon5 = darUsuario("SegUsuarios_Zon5").ToString.Trim
                mZon6 = darUsuario("SegUsuarios_Zon6").ToString.Trim
                mZon7 = darUsuario("SegUsuarios_Zon7").ToString.Trim
                mZon8 = darUsuario("SegUsuarios_Zon8").ToString.Trim
                ' Set last, so an error while copying any field above leaves access denied.
                modPassword = True
            End If
        Catch ex As Exception
            ' Connection or query errors are shown here and then also produce the
            ' incorrect-credentials message below.
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdUsuario.Dispose()
            ' The reader is Nothing when the first attempt fails before ExecuteReader, which this
            ' check covers.
            If darUsuario IsNot Nothing Then darUsuario.Close()
            cnnBDSeg.Close()
            cnnBDSeg.Dispose()
        End Try

        ' On failure the form stays open for another try, keeping the user key and clearing only
        ' the password.
        If modPassword Then
            Me.Close()
        Else
            Beep()
            lblMensaje.Text = "Usuario o contraseña incorrectos."
            txtPassword.Text = ""
            txtPassword.Focus()
        End If
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' Cancel always reports no access, whatever an earlier attempt did.
        modPassword = False
        Me.Close()
    End Sub

End Class
