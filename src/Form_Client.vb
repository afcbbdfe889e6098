Imports System.Net.Sockets
Imports System.Net
Imports System.Text
Public Class Form_Client
    Private ClientSocket As TcpClient
    Private StreamClientVersServeur As NetworkStream
    Private DataOut() As Byte

    Private Sub CloseClient_Click(sender As Object, e As EventArgs) Handles ArreterBtn.Click
        ClientSocket?.Close()
        ClientSocket = Nothing
    End Sub
    ''' <summary>
    ''' Parsing and connecting sit inside the Try, so a malformed address or port is also reported
    ''' as server not found. Connect blocks the window until it ends.
    ''' </summary>
    Private Sub DemarrerClient(sender As Object, e As EventArgs) Handles JoinBtn.Click
        ClientSocket?.Close()
        ClientSocket = New TcpClient() 'crer une instance client
        Try
            'tentation de cnx au serveur avec une connexion TCP
            ClientSocket.Connect(IPAddress.Parse(IPserveur.Text), CInt(PortNb.Text))
            msgbox.Items.Add("<système> : client demarree" & vbNewLine) 'ajout d'une ligne dans la textbox
            msgbox.Refresh()
        Catch ex As Exception
            msgbox.Items.Add("<système> : serveur introuvable." & vbNewLine)
            msgbox.Refresh()
        End Try
    End Sub
    Private Sub Client_Envoyer(sender As Object, e As EventArgs) Handles EnvoiBtn.Click
        Try
            'Chaque envoie va se faire par un flux TCP NetworkStream
            StreamClientVersServeur = ClientSocket.GetStream() 'creer un flux

            ' UTF-16 text, two bytes per character: "ClientT" gives 14 bytes; the server decodes with
            ' the same encoding.
            DataOut = Encoding.Unicode.GetBytes(cps_TexteClient.Text.Trim())
            StreamClientVersServeur.Write(DataOut, 0, DataOut.Length) 'envoi des datas
            StreamClientVersServeur.Flush() 'vide le buffer de sorti
        Catch ex As Exception
            msgbox.Items.Add("<système> : envoi impossible." & vbNewLine)
            msgbox.Refresh()
        End Try
    End Sub
    Private Sub Client_Receptionner(sender As Object, e As EventArgs) Handles ReceptionBtn.Click
        ' Reading only when bytes are waiting keeps Read from blocking the window.
        If ClientSocket IsNot Nothing AndAlso ClientSocket.Connected AndAlso ClientSocket.Available > 0 Then 'verifie la presence de donnée dans le socket
            Dim DataIn() As Byte
            Dim Streamlectu As NetworkStream = ClientSocket.GetStream() 'creation flux
            ' The upper bound makes the array one byte longer than the count read below.
            ReDim DataIn(ClientSocket.ReceiveBufferSize) 'la longuer du message
            Dim NbOctetsLus As Integer = Streamlectu.Read(DataIn, 0, ClientSocket.ReceiveBufferSize) 'lecture du flux
            Dim ChaineRecue As String = Encoding.Unicode.GetString(DataIn, 0, NbOctetsLus) 'decodage au string
            msgbox.Items.Add("<serveur> : " & ChaineRecue & vbNewLine) 'ajout dans listbox
            msgbox.Refresh()
        End If
    End Sub
    Private Sub Form_Client_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ClientSocket?.Close() 'libere la connexion a la fermeture de la fenetre
    End Sub
End Class
