' Chooses which window comes back to the front when this configuration form closes. If the window
' to return to is the login form, that form is shown again; any other owner is just brought to the
' front.
Imports Falcon_Sys

Public Class Frm_I_BD_Config

    ''' <summary>
    ''' When not cancelled, Ifrm_Owner is checked before Owner. A login-named Ifrm_Owner shows the
    ''' FrmLogin default instance.
    ''' </summary>
    Private Sub Frm_I_BD_Config_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not Me.Ibln_Cancel Then
            If Not Me.Ifrm_Owner Is Nothing Then
                With Me.Ifrm_Owner
                    If .Name.ToLower() = "frm_login" Or .Name.ToLower() = "frmlogin" Then
                        Call FrmLogin.Show()
                        Call FrmLogin.BringToFront()
                    End If
                End With
            ElseIf Not Me.Owner Is Nothing Then
                With Me.Owner
                    If .Name.ToLower() = "frm_login" Or .Name.ToLower() = "frmlogin" Then
                        Call .Show()
                        Call .BringToFront()
                    Else
                        Call .BringToFront()
                    End If
                End With
            End If

        Else
            ' When cancelled, only Owner is checked, and FrmLogin is made visible only if it is
            ' hidden.
            If Not Me.Owner Is Nothing Then
                With Me.Owner
                    If .Name.ToLower() = "frm_login" Or .Name.ToLower() = "frmlogin" Then
                        If Not FrmLogin.Visible Then
                            FrmLogin.Visible = True
                            Call FrmLogin.BringToFront()
                        End If
                    Else
                        Call .BringToFront()
                    End If
                End With
            End If
        End If
    End Sub

End Class
