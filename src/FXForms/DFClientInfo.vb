' Shows a client's contact details and trading settings and saves edited settings back. The
' constructor keeps the passed UIClient and fetches the matching FXMember through an authenticated
' FXData call, with the form hidden. On Shown, the price-group combo is bound to SOLVETOR.Groups,
' fields are filled from Account and Client, and the form becomes visible. The save button copies
' the edits onto the same Client object and calls Save, closing the form only when Save returns
' True.
Imports DevExpress.XtraBars
Imports Trader.FXRemote
Imports Trader.UI
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraBars.Helpers

Namespace FXForms
Public Class DFClientInfo
    Private Client As UIClient
    Private Account As FXRemote.FXMember
    Public Sub New(Client As UIClient)
        InitializeComponent()
        Me.Client = Client
        ' Kept hidden so the fields are not seen empty; MeShown sets Visible back to True once
        ' they are filled.
        Visible = False


        ' Any failure here is swallowed and leaves Account as Nothing, which MeShown checks for.
        Try
            Using A = New FXRemote.FXData
                A.AuthHeaderValue = Program.Authentication
                Account = A.GetMember(Client.ClientId)
            End Using
        Catch ex As Exception

        End Try

    End Sub

    Public Sub MeShown() Handles Me.Shown
        ' Each group becomes an Id/Code pair; the combo shows Code but holds Id, so the GroupId
        ' set below and read back on save is a group id.
        CmbFiyatGrubu.Properties.DataSource = From i In SOLVETOR.Groups Select New With {.Id = i.Id, .Code = i.Code}
        CmbFiyatGrubu.Properties.DisplayMember = "Code"
        CmbFiyatGrubu.Properties.ValueMember = "Id"


        If (Client IsNot Nothing) Then
            ' If any assignment throws, the later fields stay unset, but the form is still made
            ' visible.
            Try
                ' If the member fetch failed, Account is Nothing and the contact fields stay empty;
                ' the settings below are loaded all the same.
                If Account IsNot Nothing Then
                    With Account
                        TxtFirma.Text = .CompanyName
                        TxtYetkili.Text = .Person
                        TxtSehir.Text = .City
                        TxtCepTelefonu.Text = .Mobile
                        TxtIsTelefonu.Text = .Phone
                    End With
                End If
                CmbFiyatGrubu.EditValue = Client.GroupId
                TxtTeminat.EditValue = Client.Teminat
                txtkaldirac.EditValue = Client.Factor
                TxtML.EditValue = Client.ML
                TxtMs.EditValue = Client.MS
                TxtMC.EditValue = Client.MC
                ChkBuy.Checked = Client.IsBuy
                ChkSell.Checked = Client.IsSell
                ChkOrder.Checked = Client.CheckOrder
                ChkBlocked.Checked = Client.IsBlocked
            Catch ex As Exception

            End Try

        End If
        Visible = True
    End Sub
    

    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton1.Click
        If (Client IsNot Nothing) Then
            Try
                ' AccountId is replaced with Program.AccountId on every save.
                Client.AccountId = Program.AccountId
                ' CInt and CDec throw on an empty or non-numeric editor value; the Catch then
                ' shows ex.Message and the form stays open.
                Client.GroupId = CInt(CmbFiyatGrubu.EditValue)
                Client.Factor = CInt(txtkaldirac.EditValue)
                Client.Teminat = CDec(TxtTeminat.EditValue)
                Client.ML = CDec(TxtML.EditValue)
                Client.MC = CDec(TxtMC.EditValue)
                Client.MS = CDec(TxtMs.EditValue)
                Client.IsBuy = ChkBuy.Checked
                Client.IsSell = ChkSell.Checked
                Client.CheckOrder = ChkOrder.Checked
                Client.IsBlocked = ChkBlocked.Checked
                ' When Save returns False, the client is added to SOLVETOR.Clients and the form
                ' stays open.
                If Client.Save() = False Then
                    SOLVETOR.Clients.Add(Client)
                    MessageBox.Show("Client Bilgileri Kayıt Edilemedi.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    Me.Close()
                End If
            Catch ex As Exception
                MessageBox.Show("Client Bilgileri Kayıt Edilemedi." & vbNewLine & "(" & ex.Message & ")", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try
        End If

    End Sub


    Private Sub SimpleButton2_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub
End Class
End Namespace
