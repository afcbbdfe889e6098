Imports System.Net.Sockets
Imports System.Text
Public Class Form_Serveur
    Private ServerSocket As TcpListener 'permettant daccepter des demandes de connexion
    Private ClientSocket As TcpClient
    Private DataOut() As Byte 'comunication entre serveur et client

    Private Sub CloseServeur_Click(sender As Object, e As EventArgs) Handles ArreterBtn.Click
        Timer1.Stop()
        ServerSocket?.Stop()
        ServerSocket?.Server.Close()
        ClientSocket?.Close()
        ClientSocket = Nothing
    End Sub

    Private Sub DemarrerServeur(sender As Object, e As EventArgs) Handles HostBtn.Click
        Timer1.Stop()
        ServerSocket?.Stop() 'un second clic remplace l'ecoute precedente
        Try
            ' The listener accepts connections on every local interface for this port.
            ServerSocket = New TcpListener(CInt(PortNb.Text))
            ServerSocket.Start()
        Catch ex As Exception
            msgbox.Items.Add("<système> : port indisponible." & vbNewLine)
            msgbox.Refresh()
            Return
        End Try
        msgbox.Items.Add("<système> : serveur démarré" & vbNewLine)
        msgbox.Refresh()
        ' Polling Pending every 200 ms keeps AcceptTcpClient from blocking the window.
        Timer1.Interval = 200
        Timer1.Start()
    End Sub
    ''' <summary>
    ''' Needs a client already accepted by the timer.
    ''' </summary>
    Private Sub Serveur_Envoyer(sender As Object, e As EventArgs) Handles EnvoiBtn.Click

        Try
            Dim ServerStream As NetworkStream = ClientSocket.GetStream 'creer un flux cx entre serveur et client
            DataOut = Encoding.Unicode.GetBytes(cps_TexteServeur.Text.Trim())
            ServerStream.Write(DataOut, 0, DataOut.Length) 'envoi
            ServerStream.Flush() ' vide buffer sortie
        Catch ex As Exception
            msgbox.Items.Add("<système> : envoi impossible." & vbNewLine)
            msgbox.Refresh()
        End Try
    End Sub
    Private Sub Serveur_Receptionner(sender As Object, e As EventArgs) Handles ReceptionBtn.Click

        If ClientSocket IsNot Nothing AndAlso ClientSocket.Available > 0 Then 'verifie la presence de donnée dans le socket
            Dim DataIn() As Byte 'variable reception 

            Dim ServerStream As NetworkStream = ClientSocket.GetStream 'creation flux entre serveur et client
            ReDim DataIn(ClientSocket.ReceiveBufferSize) 'grandeur du message

            ' One Read returns whatever has arrived, so a single send can come in parts or merged
            ' with the next.
            Dim NbOctetsLus As Integer = ServerStream.Read(DataIn, 0, ClientSocket.ReceiveBufferSize) 'lecture du flux
            Dim ChaineRecue As String = Encoding.Unicode.GetString(DataIn, 0, NbOctetsLus) 'decodage en string

            msgbox.Items.Add("<client> : " & ChaineRecue & vbNewLine)
            msgbox.Refresh()
        End If
    End Sub
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        If ServerSocket.Pending() Then 'Pending => verifie la presence d'un client
            ' A later connection closes and replaces the stored client.
            ClientSocket?.Close()
            ClientSocket = ServerSocket.AcceptTcpClient() 'accepte la communication client
            msgbox.Items.Add("<système> : serveur connexion client recu " & vbNewLine)
            msgbox.Refresh()

        End If

    End Sub

    ''' <summary>
    ''' Each click opens an independent client window in the same process.
    ''' </summary>
    Private Sub OuvrirClientBtn_Click(sender As Object, e As EventArgs) Handles OuvrirClientBtn.Click
        Dim forme1 As New Form_Client
        forme1.Show()
    End Sub
End Class
