Imports EvbeTo.Database
Public NotInheritable Class frmSplash
    Dim SID As String = ""
    Dim AlreadyLoaded As Boolean = False
    Private Sub frmSplash_Activated(sender As Object, e As EventArgs) Handles Me.Activated



    End Sub

    ''' <summary>
    ''' Fills the role list, loads the database and reads the stored licence from CurrentSchool,
    ''' then sets Licenced and picks which page wbRegister loads; the rest of the check happens in
    ''' wbRegister_DocumentCompleted.
    ''' </summary>
    Private Sub SplashScreen1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        lblVer.Text = windows.Forms.Application.ProductVersion
        lblCopyright.Text = "© J Doe " & Now.Year

        lstUsers.Items.AddRange({"Administrator", "SLT", "HOF", "HOD", "Teacher", "Office", "SEN", "Prefect"})

        ' On failure Load stops here, so no licence fields are read and no page is loaded.
        Dim isValid = Database.LoadDatabase()
        If Not isValid Then
            MsgBox("Loading Database failed")
            Exit Sub
        End If

        ' Appending "" turns a Nothing lookup result into an empty string.
        LicenceEmail = LookUpInfo("Select LicenceEmail from CurrentSchool", 0, 0, Database.dcSchool) & ""
        LicenceCode = LookUpInfo("Select Licence from CurrentSchool", 0, 0, Database.dcSchool) & ""
        BringToFront()

        ' IIf evaluates both arguments, so DecodeLicence(LicenceCode) runs even when the email is
        ' blank; only the chosen result is kept.
        Dim Nm As EncryptionResults = CType(IIf(Trim(LicenceEmail & "") > "", Database.DecodeLicence(LicenceCode), New EncryptionResults With {.Message = "", .Success = False}), EncryptionResults)
        If Nm.Success And LicenceEmail > "" AndAlso Nm.Message.StartsWith(LicenceEmail) Then
            ' An unparseable tail falls back to 2000-01-01, which is in the past, so the licence
            ' counts as expired.
            If IsDate(Mid(Nm.Message, Len(LicenceEmail) + 1)) Then LicenceDate = DateValue(Mid(Nm.Message, Len(LicenceEmail) + 1)) Else LicenceDate = DateValue("2000-01-01")
            lbldate.Text = LicenceDate

            ' A licence dated today still counts; only a strictly earlier date expires it.
            If LicenceDate < Now.Date Then Licenced = False Else Licenced = True
        Else
            Licenced = False
        End If

        Dim domainName As String
        Dim userName As String
        domainName = Environment.UserDomainName
        userName = Environment.UserName
        SID = domainName & "\" & userName

        ' When licensed, the browser shrinks to 10x10 but still loads LicenceInfo so the server
        ' can confirm the licence. When not licensed, it fills the top of the form except 37 px
        ' and the licence entry controls are shown.
        If Licenced Then
            wbRegister.Navigate("http://www.licence-portal.example/licence/LicenceInfo.aspx")
            wbRegister.Size = New Size(10, 10)
            wbRegister.Dock = DockStyle.None
            wbRegister.Location = New Point(50, 50)
            wbRegister.Visible = True
            txtLicence.Visible = False
            lblLicence.Visible = False
            butLicence.Visible = False
        Else
            wbRegister.Dock = DockStyle.Top
            wbRegister.Height = Me.Height - 37
            wbRegister.Visible = True
            wbRegister.BringToFront()
            wbRegister.Navigate("http://www.licence-portal.example/licence/default3.aspx")
            txtLicence.Visible = True
            lblLicence.Visible = True
            butLicence.Visible = True
        End If


    End Sub

    Private Sub ApplicationTitle_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub MainLayoutPanel_Paint(sender As Object, e As PaintEventArgs)

    End Sub


    ''' <summary>
    ''' Has no Handles clause and is reached only from the lstUsers click handler. It disables the
    ''' list and maps the selected index to stffcode; an index of -1 matches no case and leaves
    ''' stffcode unchanged.
    ''' </summary>
    Private Sub butStart_Click(sender As Object, e As EventArgs)
        lstUsers.Enabled = 0
        lblLoad.Visible = True
        ' Forces a repaint so lblLoad appears before the menu starts loading.
        Refresh()
        Select Case lstUsers.SelectedIndex
            Case 0
                stffcode = "HW"
            Case 1
                stffcode = "TM"
            Case 2
                stffcode = "EA"
            Case 3
                stffcode = "MB"
            Case 4
                stffcode = "LL"
            Case 5
                stffcode = "FG"
            Case 6
                stffcode = "KC"
            Case 7
                stffcode = "SS"
        End Select

        If Parent IsNot Nothing Then
            frmMenu.frmMenu_Load(sender, e)
            Me.Close()
        Else
            frmMenu.Show()
            Me.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Despite its name, this handles a single MouseClick.
    ''' </summary>
    Private Sub lstUsers_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles lstUsers.MouseClick
        butStart_Click(sender, e)
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim url As String = "http://www.licence-portal.example/contact.aspx"
        System.Diagnostics.Process.Start(url)
    End Sub


    Private Sub lstUsers_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstUsers.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Also called by wbRegister_DocumentCompleted once the server accepts the licence. Any
    ''' exception is swallowed and the splash stays open.
    ''' </summary>
    Private Sub butLicence_Click(sender As Object, e As EventArgs) Handles butLicence.Click
        LicenceCode = txtLicence.Text
        Dim Results As EncryptionResults = DecodeLicence(txtLicence.Text)
        If Results.Message = "Invalid text" Then
            Exit Sub
        End If

        Try
            If wbRegister.DocumentTitle = "EvbeTo Register" Then
                LicenceSchool = wbRegister.Document.GetElementById("txtSchool").GetAttribute("value")
            End If

            ' The last ten characters are the date and the rest is the email. For a 17-character
            ' message, Mid from 8 gives the date and Mid(1, 7) gives the email.
            LicenceDate = DateValue(Mid(Results.Message, Len(Results.Message) - 9))
            ' Stores the email and code so the next Load can check them offline.
            Database.ExecuteQuery("Update CurrentSchool set LicenceEmail=" & Database.ToSqLTextOLE(Mid(Results.Message, 1, Results.Message.Length - 10), "String") & ", Licence = " & Database.ToSqLTextOLE(txtLicence.Text, "String") & "", Database.dcSchool, False)
            frmMenu.Show()
            Me.Close()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtLicence_TextChanged(sender As Object, e As EventArgs) Handles txtLicence.TextChanged
        ' When the site is down, the page may have no txtEmail element, so the check is skipped.
        If Database.WebsiteDown Then Exit Sub
        If (DecodeLicence(txtLicence.Text).ToString & "").StartsWith(wbRegister.Document.GetElementById("txtEmail").InnerText & "") Then
            butLicence.Enabled = True
        End If
    End Sub


    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click

    End Sub


    ''' <summary>
    ''' Once the licence is confirmed, shows the menu unless it is already visible; when the site is
    ''' down and there is no licence, End terminates the application.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If Licenced = True Or Database.WebsiteDown Then
            If frmMenu.Visible = True Then
                Exit Sub
            End If
            If Licenced = True Then
                frmMenu.Show()
            Else
                End
            End If
        End If
    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        wbRegister.Document.All("butGetLicence").InvokeMember("click" & ChrW(8204) & ChrW(8203))
        ' Disabling itself makes the timer fire once.
        Timer2.Enabled = False
    End Sub

    ''' <summary>
    ''' Set after the licence form is first submitted, so the following completion is read as the
    ''' server's answer instead of being submitted again.
    ''' </summary>
    Private licenceSought As Boolean

    Private Sub wbRegister_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles wbRegister.DocumentCompleted
        wbRegister.Visible = True
        LicenceSchool = "Unregistered School"
        ' Any unexpected page title marks the site as down and hides the browser and licence
        ' controls; after that, every later completion takes this branch.
        If (wbRegister.DocumentTitle <> "EvbeTo Licence" And wbRegister.DocumentTitle <> "EvbeTo Register") Or WebsiteDown = True Then
            WebsiteDown = True
            txtLicence.Visible = 0
            lblLicence.Visible = 0
            butLicence.Visible = 0
            wbRegister.Visible = 0
            If wbRegister.DocumentTitle = "Navigation Cancelled" Then
                Exit Sub
            End If
            Exit Sub
        End If
        WebsiteDown = False
        If wbRegister.DocumentTitle = "EvbeTo Register" Then
            Try
                wbRegister.Document.GetElementById("txtKey").InnerText = SID
                wbRegister.Visible = True
            Catch ex As Exception
            End Try
            Exit Sub
        End If

        ' First load of the licence page: fills in the stored code and submits it by focusing the
        ' button and sending Enter, and the reply arrives as another DocumentCompleted.
        If licenceSought = False Then
            wbRegister.Document.GetElementById("txtLicence").SetAttribute("value", LicenceCode)
            licenceSought = True
            wbRegister.Document.GetElementById("butGetLicence").Focus()
            SendKeys.Send("{ENTER}")
            Exit Sub
        End If
        LicenceSchool = wbRegister.Document.GetElementById("lblSchool").OuterText & ""
        ' The server reports an unknown licence this way, so the form switches to the registration
        ' page.
        If LicenceSchool = "Unknown Licence" Then
            Licenced = False
            LicenceSchool = "Licence has expired"
            Licenced = False

            wbRegister.Navigate("http://www.licence-portal.example/licence/default3.aspx")
            wbRegister.Dock = DockStyle.Top
            wbRegister.Height = Me.Height - 37
            wbRegister.Visible = True
            wbRegister.BringToFront()
            txtLicence.Visible = True
            lblLicence.Visible = True
            butLicence.Visible = True
        Else
            lblUser1.Text = "Licenced to " & LicenceSchool
            lblUser2.Text = "Licence valid until " & Format(LicenceDate, "d MMMM yyyy")
            lblUser1.Visible = True
            lblUser2.Visible = True
            ' Reuses the licence button handler to save the licence and open the menu.
            butLicence_Click(sender, e)
        End If
    End Sub
End Class
