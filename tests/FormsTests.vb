Imports System.Linq
Imports System.Net
Imports System.Net.Sockets
Imports System.Windows.Forms
Imports Xunit

' Les fenêtres du programme, menées comme un utilisateur : Text des contrôles, PerformClick, DoEvents.
Public Class FormsTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit disposes the test class after each test, so every open form is closed before the next
    ''' one starts; ToList copies the list first because closing a form changes
    ''' Application.OpenForms while it is being walked.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
    End Sub

    ''' <summary>
    ''' Binding to port 0 lets the system pick a free port. Stopping the listener releases it, so a
    ''' form can then host on it, or a connection to it is refused when nothing listens.
    ''' </summary>
    Private Shared Function PortLibre() As Integer
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        PortLibre = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
    End Function

    ' Fait tourner les événements (le timer) jusqu'à la condition, 5 s au plus.
    Private Shared Function Attendre(condition As Func(Of Boolean)) As Boolean
        ' DoEvents runs the forms' timers and handlers on this same thread, and the 20 ms sleep
        ' keeps the loop from spinning. A False result means the 5 s ran out, which callers turn
        ' into a test failure through Assert.True.
        Dim fin As Date = Now.AddSeconds(5)
        Do Until condition()
            If Now > fin Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return True
    End Function

    ''' <summary>
    ''' Returns Nothing when no item starts with debut; Cast(Of String) requires every list item to
    ''' be a String.
    ''' </summary>
    Private Shared Function Ligne(liste As ListBox, debut As String) As String
        Return liste.Items.Cast(Of String).FirstOrDefault(Function(l) l.StartsWith(debut))
    End Function

    ' Clique le bouton jusqu'à ce qu'une ligne de la liste commence par debut, et la rend.
    Private Shared Function Recevoir(bouton As Button, liste As ListBox, debut As String) As String
        ' The click happens inside the condition, so the button is pressed once per poll until the
        ' expected line appears or 5 s pass.
        Assert.True(Attendre(Function()
                                 bouton.PerformClick()
                                 Return Ligne(liste, debut) IsNot Nothing
                             End Function))
        Return Ligne(liste, debut)
    End Function

    ''' <summary>
    ''' The form is shown before the port is typed and Host is clicked, as a user would do it; the
    ''' port comes from PortLibre, so hosting should not collide with another test.
    ''' </summary>
    Private Shared Function ServeurDemarre() As Form_Serveur
        Dim serveur As New Form_Serveur
        serveur.Show()
        serveur.PortNb.Text = PortLibre().ToString()
        serveur.HostBtn.PerformClick()
        Return serveur
    End Function

    ''' <summary>
    ''' The client form opened by the button is taken to be the last Form_Client in OpenForms; Join
    ''' then targets the server's own port on loopback.
    ''' </summary>
    Private Shared Function ClientOuvert(serveur As Form_Serveur) As Form_Client
        serveur.OuvrirClientBtn.PerformClick()
        Dim client As Form_Client = Application.OpenForms.OfType(Of Form_Client).Last()
        client.IPserveur.Text = "127.0.0.1"
        client.PortNb.Text = serveur.PortNb.Text
        client.JoinBtn.PerformClick()
        Return client
    End Function

    <Fact>
    Public Sub Demarrage_OuvreLaFenetreServeur()
        Dim ouverte As Form = Nothing
        ' Once the entry point's message loop goes idle, this closes the first open form so the
        ' loop can end, and keeps that form so its type can be checked.
        Dim fermer As EventHandler = Sub(s, e)
                                         If Application.OpenForms.Count > 0 Then
                                             ouverte = Application.OpenForms(0)
                                             ouverte.Close()
                                         End If
                                     End Sub
        AddHandler Application.Idle, fermer
        Try
            GetType(Form_Serveur).Assembly.EntryPoint.Invoke(Nothing, Nothing)
        Finally
            ' Removing the handler in Finally keeps it from closing forms in later tests, even if
            ' the entry point throws.
            RemoveHandler Application.Idle, fermer
        End Try
        Assert.IsType(Of Form_Serveur)(ouverte)
    End Sub

    <Fact>
    Public Sub DemarrerServeur_AccepteUnClient()
        Dim serveur As Form_Serveur = ServeurDemarre()
        Assert.NotNull(Ligne(serveur.msgbox, "<système> : serveur démarré"))
        Using tcp As New TcpClient()
            ' A bare TcpClient stands in for the client form; the Using block closes it once the
            ' server has logged the connection.
            tcp.Connect(IPAddress.Loopback, CInt(serveur.PortNb.Text))
            Assert.True(Attendre(Function() Ligne(serveur.msgbox, "<système> : serveur connexion client recu") IsNot Nothing))
        End Using

        ' Text that is not a number must give "port indisponible." rather than an exception.
        serveur.PortNb.Text = "pas un port"
        serveur.HostBtn.PerformClick()
        Assert.NotNull(Ligne(serveur.msgbox, "<système> : port indisponible."))
    End Sub

    <Fact>
    Public Sub OuvrirClient_OuvreUneFenetreClient()
        Dim serveur As New Form_Serveur
        serveur.Show()
        serveur.OuvrirClientBtn.PerformClick()
        Assert.Single(Application.OpenForms.OfType(Of Form_Client)())
    End Sub

    <Fact>
    Public Sub DemarrerClient_SeConnecteOuDitServeurIntrouvable()
        Dim serveur As Form_Serveur = ServeurDemarre()
        Dim client As Form_Client = ClientOuvert(serveur)
        Assert.NotNull(Ligne(client.msgbox, "<système> : client demarree"))

        ' adresse illisible, puis port où rien n'écoute
        client.IPserveur.Text = "pas une adresse"
        client.JoinBtn.PerformClick()
        ' The indexes assume index 0 holds the start line and that each failed Join adds exactly
        ' one line, so the two failures land at 1 and 2.
        Assert.Equal("<système> : serveur introuvable." & vbNewLine, client.msgbox.Items(1))
        client.IPserveur.Text = "127.0.0.1"
        client.PortNb.Text = PortLibre().ToString()
        client.JoinBtn.PerformClick()
        Assert.Equal("<système> : serveur introuvable." & vbNewLine, client.msgbox.Items(2))
    End Sub

    <Fact>
    Public Sub Echange_DansLesDeuxSens()
        Dim serveur As Form_Serveur = ServeurDemarre()
        Dim client As Form_Client = ClientOuvert(serveur)
        Assert.True(Attendre(Function() Ligne(serveur.msgbox, "<système> : serveur connexion client recu") IsNot Nothing))

        ' The spaces around the text and the accented letter check that the exchange trims the
        ' message and keeps non-ASCII characters intact.
        client.cps_TexteClient.Text = " Bonjour é "
        client.EnvoiBtn.PerformClick()
        Assert.Equal("<client> : Bonjour é" & vbNewLine, Recevoir(serveur.ReceptionBtn, serveur.msgbox, "<client> : "))

        serveur.cps_TexteServeur.Text = "Salut"
        serveur.EnvoiBtn.PerformClick()
        Assert.Equal("<serveur> : Salut" & vbNewLine, Recevoir(client.ReceptionBtn, client.msgbox, "<serveur> : "))

        ' le client parti, l'envoi du serveur échoue sans planter
        client.ArreterBtn.PerformClick()
        ' Send is clicked again and again because a send to a peer that just closed may not fail
        ' right away.
        Assert.Equal("<système> : envoi impossible." & vbNewLine, Recevoir(serveur.EnvoiBtn, serveur.msgbox, "<système> : envoi impossible."))
    End Sub

    <Fact>
    Public Sub EnvoiEtReception_SansConnexion_DisentEnvoiImpossible()
        Dim serveur As New Form_Serveur
        serveur.Show()
        serveur.EnvoiBtn.PerformClick()
        serveur.ReceptionBtn.PerformClick()
        ' The sequence must hold exactly one element: Envoi logs the failure, and Reception
        ' without a connection adds nothing.
        Assert.Equal({"<système> : envoi impossible." & vbNewLine}, serveur.msgbox.Items.Cast(Of String))

        ' avant toute connexion, après un échec, après arreter client
        Dim client As New Form_Client
        client.Show()
        client.EnvoiBtn.PerformClick()
        client.ReceptionBtn.PerformClick()
        client.IPserveur.Text = "127.0.0.1"
        client.PortNb.Text = PortLibre().ToString()
        client.JoinBtn.PerformClick()
        client.EnvoiBtn.PerformClick()
        client.ReceptionBtn.PerformClick()
        client.ArreterBtn.PerformClick()
        client.EnvoiBtn.PerformClick()
        client.ReceptionBtn.PerformClick()
        ' Envoi is clicked three times, before any connection, after a refused Join and after
        ' Arreter. Each click must add exactly one failure line; Reception clicks may add none of
        ' them.
        Assert.Equal(3, client.msgbox.Items.Cast(Of String).Count(Function(l) l = "<système> : envoi impossible." & vbNewLine))
    End Sub

    <Fact>
    Public Sub ArreterClient_FermeLaConnexion()
        Dim ecoute As New TcpListener(IPAddress.Loopback, 0)
        ecoute.Start()
        Try
            Dim client As New Form_Client
            client.Show()
            client.IPserveur.Text = "127.0.0.1"
            client.PortNb.Text = CType(ecoute.LocalEndpoint, IPEndPoint).Port.ToString()
            client.JoinBtn.PerformClick()
            ' AcceptTcpClient blocks until the client's Join has connected to this listener.
            Using cote As TcpClient = ecoute.AcceptTcpClient()
                client.ArreterBtn.PerformClick()
                cote.ReceiveTimeout = 5000
                ' Read returns 0 only when the client closed the connection. The 5 s timeout makes
                ' Read throw instead of hanging if the client never closes it.
                Assert.Equal(0, cote.GetStream().Read(New Byte(9) {}, 0, 10))
            End Using
        Finally
            ecoute.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub ArreterServeur_ArreteLeTimerEtFermeLePort()
        Dim serveur As Form_Serveur = ServeurDemarre()
        serveur.ArreterBtn.PerformClick()
        Dim fin As Date = Now.AddMilliseconds(600)
        ' The 600 ms of pumped events let the form finish stopping before the port is probed; the
        ' result is ignored because this condition always becomes true within the 5 s limit.
        Attendre(Function() Now > fin)
        Dim ex As SocketException = Assert.Throws(Of SocketException)(
            Sub() Call New TcpClient().Connect(IPAddress.Loopback, CInt(serveur.PortNb.Text)))
        ' ConnectionRefused shows that nothing listens on the port any more.
        Assert.Equal(SocketError.ConnectionRefused, ex.SocketErrorCode)
    End Sub
End Class
