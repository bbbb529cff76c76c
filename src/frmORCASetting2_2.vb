'ORCA接続設定
Public Class frmORCASetting2_2

    Private Sub frmORCASetting2_2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtIPAddress.Text = strORCAIPAddress
        txtPort.Text = strORCAPort
        txtDBName.Text = strORCADBName
        txtUser.Text = strORCAUser
        txtPassword.Text = strORCAPassword
    End Sub

    ''' <summary>
    ''' Every field except the password is trimmed, so spaces in a password are kept. The module
    ''' fields change first and are then written under the ORCA section that Get_Sys_ORCA2 reads
    ''' back. The port is stored as typed and becomes a number only in Create_Connection_Npgsql.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        strORCAIPAddress = txtIPAddress.Text.Trim
        strORCAPort = txtPort.Text.Trim
        strORCADBName = txtDBName.Text.Trim
        strORCAUser = txtUser.Text.Trim
        strORCAPassword = txtPassword.Text
        SaveSetting(APP_NAME, "ORCA", "IPAddress", strORCAIPAddress)
        SaveSetting(APP_NAME, "ORCA", "Port", strORCAPort)
        SaveSetting(APP_NAME, "ORCA", "DBName", strORCADBName)
        SaveSetting(APP_NAME, "ORCA", "User", strORCAUser)
        SaveSetting(APP_NAME, "ORCA", "Password", strORCAPassword)
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
