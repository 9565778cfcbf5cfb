' Drives a licence activation dialog in which the user enters name, email, licence key and
' optional proxy details, and each button hands those values to the shared `reg` object before
' calling its activate, deactivate, trial or update-check method. `reg` must be assigned before
' the form loads, because Load reads its stored user data and proxy settings to fill the controls.
' Every change of activation state goes through SoftwareAttivato, which swaps the status images
' and button states and then calls `reg.SalvaDatiAttivazione`. The window height switches between
' 500 (collapsed) and 620 (proxy fields shown), and WindowM records which one is current.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class FRM_ACTIVATION
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' True while the form is at its expanded height of 620; ChkProxy_CheckStateChanged,
    ''' PushButton1_Click and Load keep it in step with Me.Height.
    ''' </summary>
    Public WindowM As Boolean
    Public reg As Class_WPActivation
    ''' <summary>
    ''' Top and left position where SoftwareAttivato places whichever status image (open or closed)
    ''' it shows.
    ''' </summary>
    Private Const PosImageTop As Short = 90
    Private Const PosImageLeft As Short = 25
    ''' <summary>
    ''' Language code compared in LinkLabel1_LinkClicked ("IT", "ES", "RO", otherwise the default
    ''' page) and passed to Translate by Load.
    ''' </summary>
    Public Language As String
    Public Res_Activate As String
    Public Res_NonActivate As String
    Private Sub AlphaImgCtl1_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AlphaImgCtl1.Click
        reg.settingDelete()
    End Sub
    Private Function InternetConnection() As String
        ' Resume Next after the message box continues with the statement after the one that
        ' failed.
        On Error GoTo ErrorEsito
        Dim NetInfo As String = ""
        Dim obj As New Class_WPActivation
        If obj.IsWebConnected(NetInfo) = True Then
            NetInfo = "Internet connection via:" & NetInfo
        Else
            NetInfo = "No internet access"
        End If
        InternetConnection = NetInfo
        Exit Function
ErrorEsito:
        MsgBox(Err.Description, MsgBoxStyle.Information)
        Resume Next
    End Function
    Private Sub ChkProxy_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkProxy.CheckStateChanged
        ' Checking the proxy box forces the expanded layout so the proxy fields are visible;
        ' unchecking collapses it.
        If ChkProxy.CheckState = System.Windows.Forms.CheckState.Checked Then
            Me.Height = 620
            WindowM = True

        Else
            Me.Height = 500
            WindowM = False
        End If
        ' The current proxy fields are pushed into `reg` on every state change, including the
        ' explicit call at the end of Load.
        reg.ProxySet(CShort(ChkProxy.CheckState), (TBProxyAdress.Text), (TBProxyPort.Text), (TBProxyUser.Text), (TBProxyPassword.Text))
    End Sub
    Private Sub Image1_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
    End Sub
    Private Sub ImgRegCloseWindow_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgRegCloseWindow.Click
        Me.Close()
    End Sub
    Private Sub BtnActive_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtnActive.Click
        On Error GoTo ErrorGestion
        ' Activation only runs when `reg` reports not activated; either way the display is
        ' refreshed from `reg.Activated` afterwards.
        If reg.Activated = False Then
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            reg.trial = False
            reg.NameUser = VB.Trim(TBNameUser.Text)
            ' The email is trimmed and lower-cased before activation, so " User@Mail " is sent as
            ' "user@mail".
            reg.Email = LCase(VB.Trim(TbEmail.Text))
            reg.ActivationCode = VB.Trim(TbLicense.Text)
            ' This comparison only shows a message; execution falls through and Activate is still
            ' called with that key.
            If StrComp(VB.Trim(TbLicense.Text), "ABCDE-ABCDE-ABCDE-ABCDE") = 0 Then
                MsgBox(Lr(68, "Contact this executable is corrupted"), MsgBoxStyle.Information)
            End If
            ' Proxy settings are refreshed from the form right before Activate, so edits made
            ' since the last checkbox change are included.
            reg.ProxySet(CShort(ChkProxy.CheckState), (TBProxyAdress.Text), (TBProxyPort.Text), (TBProxyUser.Text), (TBProxyPassword.Text))
            reg.Activate()
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End If
        SoftwareAttivato(reg.Activated)
        Exit Sub
ErrorGestion:
        MsgBox(Err.Description, MsgBoxStyle.Information)
        ' Resume re-runs the statement that raised the error rather than skipping it.
        Resume
    End Sub
    Private Sub btnCgeckUpdates_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCgeckUpdates.Click
        Dim strmessage As String
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' CheckUpdates runs first because every property read below is printed only after it
        ' returns; Boolean values are concatenated as "True"/"False".
        reg.CheckUpdates()
        Me.Cursor = System.Windows.Forms.Cursors.Default
        strmessage = "Prodotto attivato: " & reg.Activated & vbCrLf
        strmessage = strmessage & "Aggiornamento disponibile: " & reg.UpdateAvailable & vbCrLf
        strmessage = strmessage & "Versione aggiornata: " & reg.UpdateVersion & vbCrLf
        strmessage = strmessage & "Utente può aggiornare: " & reg.UserCanUpdate & vbCrLf
        strmessage = strmessage & "Versione attivabile dall'utente: " & reg.UpdateVersionForUser & vbCrLf
        strmessage = strmessage & "Link exe di aggiornamento: " & reg.UpdateLinkExe & vbCrLf
        MsgBox(strmessage)
    End Sub
    Private Sub btnClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub BtnDeActive_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtnDeActive.Click
        On Error GoTo ErrorGestion
        If reg.Activated = True Then
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            ' Deactivation takes the email trimmed but with its case unchanged.
            reg.Email = VB.Trim(TbEmail.Text)
            reg.ActivationCode = VB.Trim(TbLicense.Text)
            reg.ProxySet(CShort(ChkProxy.CheckState), (TBProxyAdress.Text), (TBProxyPort.Text), (TBProxyUser.Text), (TBProxyPassword.Text))
            reg.DeActivate()
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End If
        SoftwareAttivato(reg.Activated)
        Exit Sub
ErrorGestion:
        MsgBox(Err.Description, MsgBoxStyle.Information)
        Resume Next
    End Sub
    Private Sub BtnTrial_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtnTrial.Click
        ' The key box is set to "TRIAL" and the inactive state is saved through SoftwareAttivato
        ' before `reg.VersioneTrial(False)` is called and the form closes.
        TbLicense.Text = "TRIAL"
        SoftwareAttivato(False)
        reg.VersioneTrial(False)
        Me.Close()
    End Sub
    Private Sub FRM_ACTIVANION_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Activate stays disabled until SoftwareAttivato or the licence checkbox enables it.
        BtnActive.Enabled = False
        LmblLogActivation.Text = ""
        ImageClose.Visible = False
        ImageOpen.Visible = False

        If Len(reg.NameUser) > 0 Then
            TBNameUser.Text = reg.NameUser
        Else
            TBNameUser.Text = ""
        End If

        If Len(reg.Email) > 0 Then
            TbEmail.Text = reg.Email
        Else
            TbEmail.Text = ""
        End If

        If Len(reg.ActivationCode) > 0 Then
            TbLicense.Text = reg.ActivationCode
        Else
            TbLicense.Text = ""
        End If

        Dim ProxyState As Short
        Dim ProxyAddress As String = ""
        Dim ProxyPort As String = ""
        Dim ProxyUser As String = ""
        Dim ProxyPass As String = ""
        ' ProxyGet fills these locals through ByRef arguments; they are initialised so the boxes
        ' get empty text if nothing is stored.
        reg.ProxyGet(ProxyState, ProxyAddress, ProxyPort, ProxyUser, ProxyPass)

        ' The Short proxy state is assigned straight to CheckState (0 unchecked, 1 checked), which
        ' Option Strict Off allows.
        ChkProxy.CheckState = ProxyState
        TBProxyAdress.Text = ProxyAddress
        TBProxyPort.Text = ProxyPort
        TBProxyUser.Text = ProxyUser
        TBProxyPassword.Text = ProxyPass


        SoftwareAttivato(reg.Activated)
        ' Translate sets LblLicensekey to its plain caption, so the duration text below has to
        ' come after it or it would be overwritten.
        Translate(Language)
        System.Windows.Forms.Application.DoEvents()
        ' With Duration = 30 the label becomes the key caption followed by " Time licensed:30 Days
        ' Expiry:" and the expiry date from `reg`.
        If reg.Duration > 0 Then
            LblLicensekey.Text = Lr(15, "License Key") & " Time licensed:" & reg.Duration & " " & "Days" & " " & "Expiry" & ":" & reg.ExpirationDateReturnedActivation
        End If

        Dim mvarAppassembly As Reflection.Assembly = Reflection.Assembly.GetExecutingAssembly()
        ' ProductVersion is read from the executing assembly's file, so "1.4.2" is shown as "V.
        ' 1.4.2".
        Dim myFVI As FileVersionInfo = FileVersionInfo.GetVersionInfo(mvarAppassembly.Location())
        Dim mvarVersionX As String = myFVI.ProductVersion
        Dim mvarX As String = "V. " & mvarVersionX
        LabelInfoX.Text = mvarX

        Me.Height = 500
        WindowM = False
        ' Calling the handler directly re-applies the height for the loaded proxy state and writes
        ' the loaded proxy values back into `reg`.
        ChkProxy_CheckStateChanged(ChkProxy, New System.EventArgs())
    End Sub
    ''' <summary>
    ''' Activated shows the open image, enables Deactivate and Activate, ticks the licence box and
    ''' offers Close instead of Trial. Inactive does the reverse. Both branches end by calling
    ''' `reg.SalvaDatiAttivazione`, so every call writes state.
    ''' </summary>
    Sub SoftwareAttivato(ByRef attivato As Boolean)
        ImageOpen.Visible = False
        ImageClose.Visible = False
        If attivato = True Then
            ImageOpen.Top = PosImageTop
            ImageOpen.Left = PosImageLeft
            ImageOpen.Visible = True
            ImgReg1.Image = ImgRegOk.Image
            BtnDeActive.Enabled = True
            ' Setting Checked also raises CheckBox1_CheckedChanged, which sets BtnActive.Enabled
            ' to the same value as the next line.
            CB_Licenza.Checked = True
            BtnActive.Enabled = True
            BtnTrial.Visible = False
            btnClose.Visible = True
        Else
            ImageClose.Top = PosImageTop
            ImageClose.Left = PosImageLeft
            ImageClose.Visible = True
            ImgReg1.Image = ImgRegNoOk.Image
            BtnDeActive.Enabled = False
            CB_Licenza.Checked = False
            BtnActive.Enabled = False
            BtnTrial.Visible = True
            btnClose.Visible = False
        End If
        reg.SalvaDatiAttivazione()
    End Sub
    Sub Translate(ByRef Lingua As String)
        ' Close is placed over the Trial button; SoftwareAttivato shows only one of the two at a
        ' time.
        btnClose.Top = BtnTrial.Top
        btnClose.Left = BtnTrial.Left
        LabelName.Text = Lr(10, "Licenza a")
        Res_Activate = Lr(11, "Registrato")
        Res_NonActivate = Lr(12, "Non registrato")
        LblActivation.Text = Lr(13, "Attivazione")
        LblMessage1.Text = Lr(14, "Dopo aver acquistato il software sarà comunicato tramite email il codice di attivazione (License Key). Lo stesso codice si trova nella propria area riservata.")
        LblLicensekey.Text = Lr(15, "License Key")
        LblNota.Text = Lr(16, "Dopo aver inserito: EMAIL e LICENSE KEY cliccare su ATTIVA. E' richiesta una connessione ad internet.")
        BtnActive.Text = Lr(17, "Attiva")
        BtnDeActive.Text = Lr(18, "Disattiva")
        BtnTrial.Text = Lr(19, "Trial")
        btnClose.Text = Lr(20, "Chiudi")
        LL_Licenza.Text = Lr(69, "I have read and accept the terms and conditions")

    End Sub
    ''' <summary>
    ''' Toggles between 500 and 620, but a checked proxy box then forces 620 again. If the form is
    ''' expanded with the proxy box checked, it collapses to 500 and is immediately restored to 620.
    ''' </summary>
    Private Sub PushButton1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PushButton1.Click
        If WindowM = True Then
            Me.Height = 500
            WindowM = False
        Else
            Me.Height = 620
            WindowM = True
        End If

        If ChkProxy.CheckState = System.Windows.Forms.CheckState.Checked Then
            Me.Height = 620
            WindowM = True
        End If
    End Sub
    Private Sub TbLicense_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TbLicense.Enter
        TbLicense.SelectionStart = 0
        TbLicense.SelectionLength = VB.Len(TbLicense.Text)
    End Sub
    Private Sub TbLicense_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TbLicense.KeyPress
        ' A KeyAscii of 13 means Enter; the character is written back unchanged, and Handled is
        ' set only when its code is 0.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 13 Then
            ' Typing "MANUAL" or "M" (case and surrounding spaces ignored) and pressing Enter
            ' calls ActivationAssembly with the untrimmed name and email, then disables Activate
            ' whatever the result.
            If UCase(VB.Trim(TbLicense.Text)) = "MANUAL" Or UCase(VB.Trim(TbLicense.Text)) = "M" Then
                reg.NameUser = TBNameUser.Text
                reg.Email = TbEmail.Text
                reg.ActivationAssembly()
                SoftwareAttivato(reg.Activated)
                BtnActive.Enabled = False
            End If
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub
    Private Sub TBNameUser_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TBNameUser.Validating
        ' Cancel is read and written back unchanged, so leaving the name box never blocks focus;
        ' it only copies the text into `reg`.
        Dim Cancel As Boolean = eventArgs.Cancel
        reg.NameUser = TBNameUser.Text
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LL_Licenza.LinkClicked
        Select Case Language
            Case "IT"
                System.Diagnostics.Process.Start("https://www.vendor.example/license-agreement-for-the-final-user/")
            Case "ES"
                System.Diagnostics.Process.Start("https://www.vendor.example/es/license-agreement-for-the-final-user/")
            Case "RO"
                System.Diagnostics.Process.Start("https://www.vendor.example/ro/license-agreement-for-the-final-user/")
            Case Else
                System.Diagnostics.Process.Start("https://www.vendor.example/en/license-agreement-for-the-final-user/")
        End Select
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Licenza.CheckedChanged
        ' Activate is usable only while the terms checkbox is ticked.
        BtnActive.Enabled = CB_Licenza.Checked
    End Sub

    Private Sub ImgReg1_Click(sender As Object, e As EventArgs) Handles ImgReg1.Click
        ' Clicking the status image calls VersioneTrial with True, whereas the Trial button passes
        ' False.
        reg.VersioneTrial(True)
    End Sub

End Class
