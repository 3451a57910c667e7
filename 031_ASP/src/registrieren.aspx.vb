Imports System.IO
Imports System.Net.Mail
Imports System.Net

Imports Microsoft.Win32

''' <summary>
''' Shows the license state and registers or extends a license by writing values into a LocalMachine
''' registry key. Page_Load fills the status, date and client counts from VisendoAntiSpamInfo and
''' the account count, and sets which inputs are enabled on first load. btnLizUpdate_Click sets the
''' session "update" flag and unlocks the inputs. Registration_Click then reads license fields from
''' an uploaded .ctf file, from a key checked by an HTTP request to a remote registration page, or
''' from a key decoded locally together with an email address. It then writes the registry values or
''' adds to the stored count. Page_Load and Registration_Click catch exceptions and show the message
''' in lblerror.
''' </summary>
Public Class registrieren
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Server controls declared in the markup; WithEvents lets the Handles clauses below attach to
    ''' btnReg, btnLizUpdate and ddlType.
    ''' </summary>
    Protected WithEvents lbl5 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lbl2 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblstatus As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lbl4 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lbldate As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lbl3 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblClientsAvailable As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lbl1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblClientsAll As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label10 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label11 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label12 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label13 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents ddlType As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents txtLizkey As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents lblmail As Global.System.Web.UI.WebControls.Label
    Protected WithEvents txtMail As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label14 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblFile As Global.System.Web.UI.WebControls.Label
    Protected WithEvents btnLizUpdate As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btnReg As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btnLizfile As Global.System.Web.UI.WebControls.FileUpload
    Protected WithEvents lblerror As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Infomessage As Global.System.Web.UI.WebControls.Label

    ''' <summary>
    ''' Typed shortcut to the request's profile, cast from Context.Profile.
    ''' </summary>
    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    ''' <summary>
    ''' Typed shortcut to the running application object, cast from Context.ApplicationInstance.
    ''' </summary>
    Protected Shadows ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try


            Dim regKey As RegistryKey
            regKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\DALDAREX\VisendoAntiSpam\V1", False)
            Dim info As New VisendoAntiSpamInfo
            Dim account As New cAccount
            Dim daten As Integer
            ' The number of accounts already in use is subtracted from the licensed client total
            ' below.
            daten = account.getAllAccounts.Count
            If info.Registered Then
                Me.lblstatus.Text = String.Format("Registrierte Version {0}", info.Version)
                Me.lbldate.Text = info.Registrationdate
                Me.lblClientsAll.Text = info.Clients
                ' Free seats are licensed clients minus existing accounts, e.g. 50 clients and 12
                ' accounts gives 38.
                Me.lblClientsAvailable.Text = info.Clients - daten
                ' Enabled is kept in view state, so these defaults are set only on first load;
                ' resetting them on postback would undo what btnLizUpdate_Click unlocked.
                If Not Page.IsPostBack Then
                    Me.btnLizUpdate.Enabled = True
                    Me.ddlType.Enabled = False
                    Me.btnReg.Enabled = False
                    Me.btnLizfile.Enabled = False
                End If
            Else
                If info.Daysleft >= 1 Then
                    Me.lblstatus.Text = String.Format("Demo noch {0} Tage nutzbar.", info.Daysleft)
                Else
                    Me.lblstatus.Text = "Ihre Demo Version ist abgelaufen. Bitte kontaktieren Sie das DALDAREX AG Sales-Team unter sales@vendor.example um einen Lizenzkey zu erwerben."
                End If
                Me.lbldate.Text = ""
                ' An unregistered install counts as 20 clients, so 12 accounts leave 8 free; more
                ' than 20 accounts gives a negative figure.
                Me.lblClientsAll.Text = 20
                Me.lblClientsAvailable.Text = 20 - daten
                ' On postback the update button keeps the state it already has.
                If Me.Page.IsPostBack Then Return

                Me.btnLizUpdate.Enabled = False
            End If
        Catch ex As Exception
            Me.lblerror.Text = ex.Message
        End Try
    End Sub
    Protected Sub Registration_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReg.Click
        Try


            Dim regKey As RegistryKey
            ' Opened writable because the registration branches call SetValue; if the key is
            ' missing, OpenSubKey returns Nothing and the first SetValue throws, which the Catch
            ' at the end shows.
            regKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\DALDAREX\VisendoAntiSpam\V1", True)
            Dim strA As String()
            Dim lic As String
            lic = ""
            Dim info As New VisendoAntiSpamInfo

            ' With no uploaded file the license comes from the typed key; otherwise the file
            ' branch below parses the upload.
            If Me.btnLizfile.HasFile = False Then
                ' Index 0 checks the key online; any other type decodes the key locally and also
                ' requires the email address.
                If Me.ddlType.SelectedIndex = 0 Then
                    Dim myWebRequest As WebRequest
                    Dim licenseinformation As Stream
                    Dim reader As StreamReader
                    If Me.txtLizkey.Text.Length = 0 Then
                        Me.lblerror.Text = "Bitte tragen Sie einen Lizenzkey in das dafür vorgesehene Fenster ein."
                        Exit Sub
                    Else
                        myWebRequest = System.Net.WebRequest.Create("http://www.vendor.example/registration/registration_de.aspx?PRODNUM=" + txtLizkey.Text)

                        ' GetResponse blocks until the remote page answers; network errors surface
                        ' as exceptions shown by the outer Catch.
                        licenseinformation = myWebRequest.GetResponse().GetResponseStream()

                        reader = New StreamReader(licenseinformation)
                        Dim liztmp As String = reader.ReadToEnd()
                        reader.Close()
                        ' A reply starting with "NO" in any letter case is a rejection: exactly
                        ' "NOUSER" means an unknown key, any other "NO…" reply gets the general
                        ' error, and both stop here.
                        If liztmp.ToUpper.StartsWith("NO") Then
                            If liztmp = "NOUSER" Then
                                Me.lblerror.Text = "Der eingegebene Key ist ungültig!"

                            Else
                                Me.lblerror.Text = "Es ist ein Fehler in der Registrierung aufgetreten. Bitte kontaktieren Sie das Support-Team der PPEDVAG unter support@vendor.example!"
                            End If
                            Exit Sub
                        Else
                            ' The first line up to the line feed must be the "[LicenseInfo]"
                            ' header; a reply with no line feed makes Substring throw on index -1,
                            ' which the outer Catch reports.
                            If liztmp.Substring(0, liztmp.IndexOf(vbLf)) = "[LicenseInfo]" Then
                                lic = liztmp.Substring(0, liztmp.IndexOf(ControlChars.CrLf))

                            Else
                                Me.lblerror.Text = "Es ist ein Fehler in der Registrierung aufgetreten. Bitte kontaktieren Sie das Support-Team der PPEDVAG unter support@vendor.example!"
                            End If
                        End If
                    End If
                    strA = lic.Split(ChrW(10))
                    ' Under late binding, Not on an unset session value gives True, so a first
                    ' registration without the update flag takes this branch.
                    If Not Session("update") Then
                        ' Compares the first three characters of the installed version with up to
                        ' four characters after "=", trimmed; e.g. "Version=6.1 " yields "6.1",
                        ' which matches an installed version starting with "6.1".
                        If info.Version.Substring(0, 3) = strA(2).Substring(strA(2).IndexOf("=") + 1, 4).Trim Then
                            regKey.SetValue("vassVer", 61637200)
                            ' The count is the text after "=", trimmed and converted; "x=50"
                            ' stores 50, and non-numeric text throws.
                            regKey.SetValue("4", CInt(strA(11).Substring(strA(11).IndexOf("=") + 1, strA(11).Length - strA(11).IndexOf("=") - 1).Trim))
                            regKey.SetValue("00DA12", EncodeBase64(Me.txtLizkey.Text))
                            regKey.SetValue("00DB11", EncodeBase64(Me.ddlType.SelectedItem.Value))
                            regKey.SetValue("00DC10", EncodeBase64(Date.Now))
                        End If
                    Else

                        If DecodeBase64(regKey.GetValue("00DA12")) <> strA(7) Then
                            If DecodeBase64(regKey.GetValue("00DA12")) <> txtLizkey.Text Then
                                ' Adds to the stored count instead of replacing it, e.g. 50 stored
                                ' plus 25 new gives 75.
                                regKey.SetValue("4", regKey.GetValue("4") + CInt(strA(11).Substring(strA(11).IndexOf("=") + 1, strA(11).Length - strA(11).IndexOf("=") - 1).Trim))

                                regKey.SetValue("00DC10", EncodeBase64(Date.Now))
                            Else
                                Me.lblerror.Text = "Ihr Lizenz-Key ist ungültig bitte wenden Sie sich an das Supportteam unter support@vendor.example!"
                            End If
                        End If
                    End If
                Else
                    If Me.txtLizkey.Text.Length = 0 Then
                        Me.lblerror.Text = "Bitte tragen Sie Ihren Lizenzkey in das dafür vorgesehene Feld ein."
                        Exit Sub
                    ElseIf Me.txtMail.Text.Length = 0 Then
                        Me.lblerror.Text = "Bitte tragen Sie Ihre Email Adresse in das dafür vorgesehene Feld ein."
                        Exit Sub
                    Else
                        lic = DecodeString(Me.txtLizkey.Text)
                    End If

                    ' The locally decoded key is space-separated: field 2 must match the version
                    ' prefix, field 6 the entered mail, and field 7 gives the client count.
                    strA = lic.Split(" "c)
                    If Session("update") = True Then
                        If info.Version.Substring(0, 3) = strA(2) Then
                            If Me.txtMail.Text = strA(6) Then
                                regKey.SetValue("vassVer", 61637200)
                                regKey.SetValue("4", CInt(strA(7)))
                                regKey.SetValue("00DA12", EncodeBase64(Me.txtLizkey.Text))
                                regKey.SetValue("00DB11", EncodeBase64(Me.ddlType.SelectedItem.Value))
                                regKey.SetValue("00DC10", EncodeBase64(Date.Now))
                            End If
                        End If
                    Else
                        ' Adding clients is refused when the typed key is the one already stored.
                        If DecodeBase64(regKey.GetValue("00DA12")) <> txtLizkey.Text Then
                            regKey.SetValue("4", regKey.GetValue("4") + strA(CInt(strA(11).Substring(strA(11).IndexOf("=") + 1, strA(11).Length - strA(11).IndexOf("=") - 1).Trim)))
                            regKey.SetValue("00DC10", EncodeBase64(Date.Now))
                        Else
                            Me.lblerror.Text = "Ihr Lizenz-Key ist ungültig bitte wenden Sie sich an das Supportteam unter support@vendor.example!"
                        End If
                    End If
                End If
                info.Registered = True
                ' Reloads the page so Page_Load shows the new state; in ASP.NET on .NET Framework,
                ' Redirect ends the request with a ThreadAbortException, which the Catch below
                ' sees but which is raised again afterwards, so the redirect still happens.
                Response.Redirect("~/Info/registrieren.aspx")
            Else
                Dim test As Boolean = False
                ' The extension is lowercased first, so ".CTF" is accepted as well as ".ctf".
                Dim tmp As String = Path.GetExtension(Me.btnLizfile.FileName).ToLower
                Dim val As String = ".ctf"
                Select Case tmp
                    Case val
                        test = True
                    Case Else
                        Me.lblerror.Text = String.Format("Sie dürfen nur Dateien mit der Endung {0} auswählen.", val)
                        Return
                End Select
                ' Uploads larger than 1,000,000 bytes are rejected.
                If Me.btnLizfile.FileBytes.Length <= 1000000 Then
                    Dim mailbo As String = Text.ASCIIEncoding.ASCII.GetString(Me.btnLizfile.FileBytes)
                    ' The upload is decoded as ASCII and split on line feeds. Lines keep any
                    ' trailing carriage return, which Trim removes from the version and count
                    ' fields.
                    strA = mailbo.Split(ChrW(10))

                    If Not Session("update") Then
                        If info.Version.Substring(0, 3) = strA(2).Substring(strA(2).IndexOf("=") + 1, 4).Trim Then
                            regKey.SetValue("vassVer", 61637200)
                            regKey.SetValue("4", CInt(strA(11).Substring(strA(11).IndexOf("=") + 1, strA(11).Length - strA(11).IndexOf("=") - 1).Trim))
                            regKey.SetValue("00DA12", EncodeBase64(strA(7)))
                            regKey.SetValue("00DB11", EncodeBase64(Me.ddlType.SelectedItem.Value))
                            regKey.SetValue("00DC10", EncodeBase64(Date.Now))
                        End If
                    Else

                        If DecodeBase64(regKey.GetValue("00DA12")) <> strA(7) Then
                            regKey.SetValue("4", regKey.GetValue("4") + CInt(strA(11).Substring(strA(11).IndexOf("=") + 1, strA(11).Length - strA(11).IndexOf("=") - 1).Trim))
                            regKey.SetValue("00DC10", EncodeBase64(Date.Now))
                        Else
                            Me.lblerror.Text = "Ihr Lizenz-Key ist ungültig bitte wenden Sie sich an das Supportteam unter support@vendor.example!"
                        End If
                    End If
                Else
                    Me.lblerror.Text = "Ihre Mail ist zu groß. Bitte beachten Sie, dass nur Mails bis zur Größe von 20 MB wiederversandt werden dürfen."
                End If
                Me.lblFile.Text = Me.btnLizfile.PostedFile.FileName
                info.Registered = True
                Response.Redirect("~/Info/registrieren.aspx")
            End If
        Catch ex As Exception
            Me.lblerror.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' The mail field appears only for non-zero types, the branch of Registration_Click that
    ''' requires an address.
    ''' </summary>
    Protected Sub ddlType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddlType.SelectedIndexChanged
        If Me.ddlType.SelectedIndex = 0 Then
            Me.txtMail.Visible = False
            Me.lblmail.Visible = False
        Else
            Me.txtMail.Visible = True
            Me.lblmail.Visible = True
        End If
    End Sub
    Protected Sub btnLizUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLizUpdate.Click
        ' The flag switches Registration_Click into update mode for the rest of the session, and
        ' the inputs disabled by Page_Load on first load are enabled again.
        Session("update") = True
        Me.btnLizUpdate.Enabled = False
        Me.ddlType.Enabled = True
        Me.btnReg.Enabled = True
        Me.btnLizfile.Enabled = True
    End Sub

End Class
