' Shows an About dialog with licence details and, when online, update status taken from a
' Class_WPActivation object. IstanzaDLL stores that object and opens a dialog either modally or
' modelessly. Load fills the captions and positions the pictures. Activated and Shown then rebuild
' FlatEdit1 from licence properties and FlatEdit2 from the update check. Resources_Load must run
' before either text box is built, because every caption is read from the _RES fields.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
''' <summary>
''' About dialog; Load fills the captions and Activated fills both text boxes from the licence
''' object (also when first shown: without a window manager the window is never activated).
''' </summary>
Friend Class FRM_ABOUT

    ''' <summary>
    ''' Captions filled by Resources_Load; they are declared As Object, so the string concatenations
    ''' later are late-bound under Option Strict Off.
    ''' </summary>
    Private SCADENZA_AGGIORNAMENTI_RES As Object
    Private UPDATEOK_RES As Object
    Private ATTIVABILEFINOALLAVERSIONE_RES As Object
    Private TIPOUPGRADE_RES As Object
    Private UTENTEABILITATOUPDATE_RES As Object
    Private PRODOTTOID_RES As Object
    Private UPDATE_RES As Object
    Private CONNESSIONE_RES As Object
    Private USERNAME_RES As Object
    Private LICENSEDSTATE_RES As Object
    Private ACTIVATION_DATE_RES As Object
    Private VERSIONE_RES As Object
    Private PIANOAGGIORAMENTI_RES As Object
    Private ACTIVATIONCODE_RES As Object
    Private CONTROLLOSTATOCONNESSIONEINTERNET_RES As Object
    Private UPDATEDISPONIBILE_RES As Object
    Private PIANO As Object
    Private AGGIORNAMENTOSCADUTO_RES As Object
    ''' <summary>
    ''' Licence object assigned in IstanzaDLL; every property shown in Activated is read from it.
    ''' </summary>
    Private licenzaGPA_WP As Class_WPActivation

    Private Sub AlphaImgCtl3_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AlphaImgCtl3.Click
        ' The value Lr returns for index 31, with the literal as its second argument, is passed to
        ' Process.Start, which hands it to the shell to open.
        Dim URL As String = Lr(31, "http://www.dormeto.eu")

        Process.Start(URL)
    End Sub

    ''' <summary>
    ''' Because it handles both events, every re-activation runs CheckUpdates again and rebuilds
    ''' both text boxes from scratch.
    ''' </summary>
    Private Sub FRM_ABOUT_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated, Me.Shown
        Dim s(7) As String
        Dim i As Short
        ' With Resume Next, a licence property that throws leaves its entry unset and execution
        ' continues, so the dialog still fills and OK is still re-enabled.
        On Error Resume Next
        ' OK stays disabled while DoEvents pumps messages below, so Hide cannot run while the
        ' boxes are being filled.
        OKButton.Enabled = False
        Dim sep As String = ": "
        s(0) = PRODOTTOID_RES & sep & licenzaGPA_WP.productID
        ' Two spaces pass the Len check, so this becomes a blank-looking separator line.
        s(1) = "  "
        s(2) = VERSIONE_RES & sep & licenzaGPA_WP.version
        s(3) = USERNAME_RES & sep & licenzaGPA_WP.NameUser
        s(4) = "Email" & sep & licenzaGPA_WP.Email
        s(5) = LICENSEDSTATE_RES & sep & licenzaGPA_WP.Activated
        s(6) = ACTIVATIONCODE_RES & sep & licenzaGPA_WP.ActivationCode
        s(7) = ACTIVATION_DATE_RES & sep & licenzaGPA_WP.Activationdate

        FlatEdit1.Text = ""
        For i = 0 To 7
            ' Skips entries that are Nothing or empty.
            If Len(s(i)) > 0 Then
                FlatEdit1.Text = FlatEdit1.Text & s(i) & vbCrLf
            End If
        Next

        ' Lets FlatEdit1 repaint before IsWebConnected and CheckUpdates run on the UI thread.
        System.Windows.Forms.Application.DoEvents()

        ' Index 0 is never set and the output loop starts at 1; index 8 is set only for an expired
        ' timed licence.
        Dim d(8) As String
        Dim e As Date
        If licenzaGPA_WP.IsWebConnected Then
            FlatEdit2.Text = ""

            licenzaGPA_WP.CheckUpdates()

            e = licenzaGPA_WP.ExpirationForuser
            d(1) = UPDATEDISPONIBILE_RES & sep & licenzaGPA_WP.UpdateAvailable


            d(2) = UPDATE_RES & sep & licenzaGPA_WP.UpdateVersion

            If licenzaGPA_WP.UpdateMinor Then
                d(3) = TIPOUPGRADE_RES & sep & "Minor"
            Else
                d(3) = TIPOUPGRADE_RES & sep & "Major"
            End If
            d(4) = UTENTEABILITATOUPDATE_RES & sep & licenzaGPA_WP.UserCanUpdate


            d(5) = ATTIVABILEFINOALLAVERSIONE_RES & sep & licenzaGPA_WP.UpdateVersionForUser
            d(6) = PIANOAGGIORAMENTI_RES & sep & licenzaGPA_WP.ExpirationForuser

            ' A Duration of zero or less means no timed licence, so neither the duration line nor
            ' the expiry line is written.
            If licenzaGPA_WP.Duration > 0 Then
                d(7) = "Time licensed Duration:" & licenzaGPA_WP.Duration & " " & "day"
                ' A negative day count means the returned expiration date is before today. For
                ' example, a date 2 days past gives -2.
                If VB.DateDiff(VB.DateInterval.Day, Now(), licenzaGPA_WP.ExpirationDateReturnedActivation) < 0 Then
                    d(8) = UCase("Expired license")
                End If
            End If

            If Not licenzaGPA_WP.UserCanUpdate Then
                LblDisponibileUpdate.Text = d(4)
            End If

            If licenzaGPA_WP.UpdateAvailable Then
                Pict_UpdatedAvailable.Top = 400
                Pict_UpdatedAvailable.Left = 14
            Else
                Pict_Updated.Top = 400
                Pict_Updated.Left = 14
            End If

            Pict_Alert.Top = 400
            Pict_Alert.Left = 590
            ' e holds ExpirationForuser. If it was 3 days ago, DateDiff gives -3 and the expired
            ' caption is shown. If it is 10 days ahead, the caption is followed by " 10 ".
            If VB.DateDiff(VB.DateInterval.Day, Now(), e) < 0 Then
                LablAvviso.Text = AGGIORNAMENTOSCADUTO_RES
            Else
                LablAvviso.Text = SCADENZA_AGGIORNAMENTI_RES & " " & CStr(VB.DateDiff(VB.DateInterval.Day, Now(), e)) & " "
            End If

        Else
            FlatEdit2.Text = ""
            ' When offline, only d(5) is filled, so FlatEdit2 shows just the connection message.
            d(5) = CONNESSIONE_RES
        End If

        For i = 1 To 8
            If Len(d(i)) > 0 Then
                FlatEdit2.Text = FlatEdit2.Text & d(i) & vbCrLf
            End If
        Next

        OKButton.Enabled = True

        Pict_UpdatedAvailable.Visible = True
        Pict_Alert.Visible = True

    End Sub

    Public Sub IstanzaDLL(ByRef l As Class_WPActivation, ByRef modal_Renamed As Object)

        licenzaGPA_WP = l
        ' Values above 1 or below 0 become 1. Because the parameter is ByRef, the caller's
        ' variable is also rewritten. With 0 the dialog opens modeless.
        If modal_Renamed > 1 Or modal_Renamed < 0 Then
            modal_Renamed = 1
        End If

        Dim frm As New FRM_ABOUT(l)
        If modal_Renamed = 1 Then
            frm.ShowDialog()
            frm.Dispose()
        Else
            ' Modeless instances are disposed by AboutForm_VisibleChanged once OK hides them.
            AddHandler frm.VisibleChanged, AddressOf AboutForm_VisibleChanged
            frm.Show()
        End If

    End Sub

    Private Sub AboutForm_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim f As System.Windows.Forms.Form = DirectCast(sender, System.Windows.Forms.Form)
        If Not f.Visible AndAlso Not f.IsDisposed Then
            ' Dispose is posted rather than called directly, so it runs after the VisibleChanged
            ' event has finished.
            f.BeginInvoke(New System.Windows.Forms.MethodInvoker(AddressOf f.Dispose))
        End If
    End Sub

    Private Sub FRM_ABOUT_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim ff As FileVersionInfo

        ' Must come first: the captions below and Activated both read the fields it fills.
        Resources_Load()

        ' This placeholder remains until Activated overwrites FlatEdit2.
        FlatEdit2.Text = CONTROLLOSTATOCONNESSIONEINTERNET_RES

        Label1.Text = "Copyright © " & CStr(VB.Year(Now()))
        LblDisponibileUpdate.Text = UPDATEDISPONIBILE_RES
        LablAggiornato.Text = UPDATEOK_RES
        LablAvviso.Text = SCADENZA_AGGIORNAMENTI_RES

        ' Activated later moves whichever picture applies to Top 400, Left 14, and puts the alert
        ' picture at Left 590.
        Pict_Updated.Left = 590
        Pict_UpdatedAvailable.Top = 400
        Pict_Alert.Left = 590
        Dim execAssembly As Reflection.Assembly = Reflection.Assembly.GetExecutingAssembly

        ' The version comes from the assembly that contains this form, not necessarily from the
        ' host executable.
        ff = FileVersionInfo.GetVersionInfo(execAssembly.Location)
        Dim v As String = ff.ProductVersion
        Label2.Font = New Font("Thaoma", 8.75, FontStyle.Bold Or FontStyle.Underline)
        Label2.Text = "V. " & v

    End Sub

    ''' <summary>
    ''' Each field gets Lr's result for a fixed index, with the literal passed as the second
    ''' argument.
    ''' </summary>
    Sub Resources_Load()
        PRODOTTOID_RES = Lr(50, "Prodotto ID")
        USERNAME_RES = Lr(51, "Nome utente")
        LICENSEDSTATE_RES = Lr(52, "Stato licenza")
        CONNESSIONE_RES = Lr(53, "Per le informazioni sugli aggiornamenti è richiesta una connessione a internet attiva")
        ACTIVATION_DATE_RES = Lr(54, "Stato attivazione")
        UPDATE_RES = Lr(55, "Versione disponibile")
        UTENTEABILITATOUPDATE_RES = Lr(56, "Utente abilitato per gli aggiornamenti")
        ATTIVABILEFINOALLAVERSIONE_RES = Lr(57, "Utente può attivare fino alla versione")
        VERSIONE_RES = Lr(58, "Versione")
        PIANOAGGIORAMENTI_RES = Lr(59, "Il piano di aggiornamenti scade il")
        ACTIVATIONCODE_RES = Lr(60, "Codice attivazione")
        CONTROLLOSTATOCONNESSIONEINTERNET_RES = Lr(61, "Controllo connessione Internet in corso....ATTENDERE")
        TIPOUPGRADE_RES = Lr(62, "Tipo di aggiornamento")
        UPDATEDISPONIBILE_RES = Lr(63, "Aggiornamento disponibile")
        UPDATEOK_RES = Lr(64, "Versione aggiornata")
        SCADENZA_AGGIORNAMENTI_RES = Lr(65, "Aggiornamento scade tra giorni:")
        AGGIORNAMENTOSCADUTO_RES = Lr(66, "Aggiornamento scaduto")
    End Sub

    Private Sub FRM_ABOUT_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
    End Sub

    Private Sub Image1_Click()
        Process.Start("http://www.dormeto.eu")
    End Sub

    Private Sub LblDisponibileUpdate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LblDisponibileUpdate.Click
        MsgBox(Lr(67, "Dal menu help oppure click sulla status bar in notifica aggiornamento"), MsgBoxStyle.Information)
    End Sub

    Private Sub LblDisponibileUpdate_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles LblDisponibileUpdate.MouseMove
    End Sub


    Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
        ' Hiding ends ShowDialog in the modal case and triggers VisibleChanged disposal in the
        ' modeless case.
        Me.Hide()
    End Sub
End Class
