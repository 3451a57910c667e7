' Shows the state of a local Windows service on a web page and lets the user start, stop or
' restart it. Every request builds a new ServiceController in Page_Load and calls RefreshInfo.
' RefreshInfo maps the service status onto the buttons, a status image and labels. When the
' service is running, it also reads CPU time, memory, start time and thread count from the process
' that ServiceProcesses finds. The click handlers act on the same controller, wait for the target
' status and call RefreshInfo again so the page shows the result.
Imports System.Data.SqlClient
Imports System.ServiceProcess
Imports System.Web.UI.MasterPage
Imports System.Web.UI.WebControls


Partial Class _Default
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Set anew on every request by Page_Load, which ASP.NET runs before the click handlers, so
    ''' they always find it set.
    ''' </summary>
    Protected _localVMCS As ServiceController ' The Lanmetor AntiSpam Service

    Protected Sub Page_Load(ByVal sender As Object, _
                            ByVal e As System.EventArgs) _
                        Handles Me.Load

        _localVMCS = New System.ServiceProcess.ServiceController("Lanmetor AntiSpam Service") ' lokaler Rechner

        RefreshInfo()

    End Sub


    '=====Dienst Management=====

    Protected Sub Server_cmdRefresh_Click(ByVal sender As Object, _
                                        ByVal e As System.EventArgs) Handles Server_cmdRefresh.Click

        RefreshInfo()

    End Sub

    Private Sub RefreshInfo()

        ' ServiceController caches Status and only updates it on Refresh, so without that call the
        ' page could show the state from when the controller was built.
        Try

            ' aktuellen Zustand holen

            _localVMCS.Refresh()

            ' Running and Stopped each show only one of Start and Stop. Any other status, such as
            ' StartPending, StopPending or Paused, falls to Case Else, which disables all three
            ' buttons without changing which ones are visible.
            Select Case _localVMCS.Status

                Case ServiceControllerStatus.Running

                    Server_cmdStart.Enabled = False
                    Server_cmdStart.Visible = False

                    Server_cmdStop.Visible = True
                    Server_cmdStop.Enabled = True
                    Server_cmdRestart.Enabled = True

                    lblStatus.Text = _localVMCS.Status.ToString

                    imgStatus.ImageUrl = "./images/lanmetorserver_on.gif"

                    ' A de-DE culture with user overrides off gives fixed separators, a comma for
                    ' decimals and a period for groups. With two decimal digits, 12.5 seconds of
                    ' CPU time shows as "12,50 Sekunden".
                    Dim provider As New System.Globalization.CultureInfo("de-DE", False)
                    Dim nst As System.Globalization.NumberFormatInfo
                    nst = provider.NumberFormat
                    nst.NumberDecimalDigits = 2

                    Try

                        Dim mcsProcesses As Process() = ServiceProcesses()
                        If mcsProcesses.Length > 0 Then

                            Dim mcsProcess As System.Diagnostics.Process
                            ' Only the first matching process is shown when several have the
                            ' module loaded.
                            mcsProcess = mcsProcesses(0)
                            lblProzzeit.Text = mcsProcess.TotalProcessorTime.TotalSeconds.ToString("N", nst) & " Sekunden"

                            ' The same format object is reused with zero decimals for byte counts,
                            ' so a working set of 1234567 shows as "1.234.567 bytes".
                            nst.NumberDecimalDigits = 0
                            nst.NumberGroupSeparator = "."

                            lblSpeicher.Text = mcsProcess.WorkingSet64.ToString("N", nst) & " bytes"
                            ' "F" is the full date and time pattern of the current thread culture,
                            ' not of the de-DE provider above.
                            lblStartzeit.Text = mcsProcess.StartTime.ToString("F")

                            lblThreads.Text = mcsProcess.Threads.Count.ToString

                            lblVirt.Text = mcsProcess.PagedMemorySize64.ToString("N", nst) & " bytes"

                        Else
                            lblVirt.Text = "---" ' evtl. berechtigungsfehler
                        End If

                    Catch

                    End Try


                Case ServiceControllerStatus.Stopped

                    Server_cmdStart.Enabled = True
                    Server_cmdStop.Enabled = False
                    Server_cmdStop.Visible = False

                    Server_cmdStart.Visible = True
                    Server_cmdRestart.Enabled = False

                    lblStatus.Text = _localVMCS.Status.ToString

                    imgStatus.ImageUrl = "./images/lanmetorserver_off.gif"

                    lblProzzeit.Text = "---"
                    lblSpeicher.Text = "---"
                    lblStartzeit.Text = "---"
                    lblThreads.Text = "---"
                    lblVirt.Text = "---"

                Case Else

                    imgStatus.ImageUrl = "./images/lanmetorserver_pending.gif"
                    lblStatus.Text = _localVMCS.Status.ToString

                    ' alle buttons deaktivieren

                    Server_cmdStart.Enabled = False
                    Server_cmdStop.Enabled = False
                    Server_cmdRestart.Enabled = False

                    lblProzzeit.Text = "---"
                    lblSpeicher.Text = "---"
                    lblStartzeit.Text = "---"
                    lblThreads.Text = "---"
                    lblVirt.Text = "---"

            End Select

        Catch ex As Exception

            lblerror.Text = ex.Message

        End Try

    End Sub

    ' The processes that have the service's exe loaded: a .NET service run by Mono is named
    ' after Mono, so it is not found by name.
    Private Function ServiceProcesses() As Process()
        ' Scans the loaded modules of every process and compares module names case-insensitively,
        ' since the third argument of String.Compare is True.
        Dim found As New List(Of Process)
        For Each p As Process In Process.GetProcesses()
            ' Reading Modules throws for processes the web application may not inspect. The Try
            ' per process skips that process and keeps scanning the rest.
            Try
                For Each m As ProcessModule In p.Modules
                    If String.Compare(m.ModuleName, "VisendoMCS.exe", True) = 0 Then found.Add(p)
                Next
            Catch
            End Try
        Next
        Return found.ToArray
    End Function

    Protected Sub Server_cmdStart_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Server_cmdStart.Click

        Dim newasinfo As New VisendoAntiSpamInfo()

        If newasinfo.Registered = False AndAlso newasinfo.Daysleft > 0 Then
            Try

                lblStatus.Text = "Starte Dienst..."
                _localVMCS.Start()


                ' If the service does not reach Running within 10 seconds, WaitForStatus throws.
                ' The Catch then skips RefreshInfo, so the page keeps "Starte Dienst..." and the
                ' buttons as Page_Load set them.
                _localVMCS.WaitForStatus(ServiceControllerStatus.Running, _
                                    New TimeSpan(0, 0, 10))
                RefreshInfo()
            Catch
                ' ignorieren
            End Try
        Else
            ' demozeitraum abgelaufen
            lblerror.Text = "Der 30tägige Demo-Zeitraum ist abgelaufen. Bitte erwerben Sie eine Lizenz um das Produkt weiterhin auszuführen!"
        End If
    End Sub

    ''' <summary>
    ''' Unlike start and restart, stopping has no check on the info object.
    ''' </summary>
    Protected Sub Server_cmdStop_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Server_cmdStop.Click
        Try

            lblStatus.Text = "Stoppe Dienst..."
            _localVMCS.Stop()

            ' On a 10-second timeout, the Catch leaves "Stoppe Dienst..." and the buttons as
            ' Page_Load set them.
            _localVMCS.WaitForStatus(ServiceControllerStatus.Stopped, _
                                New TimeSpan(0, 0, 10))
            RefreshInfo()
        Catch
            ' ignorieren
        End Try
    End Sub

    Protected Sub Server_cmdRestart_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Server_cmdRestart.Click
        Dim newasinfo As New VisendoAntiSpamInfo()

        If newasinfo.Registered = False AndAlso newasinfo.Daysleft > 0 Then
            Try

                lblStatus.Text = "Stoppe Dienst..."
                _localVMCS.Stop()

                ' These waits have no timeout, so they block the request until the service reaches
                ' the status, however long that takes.
                _localVMCS.WaitForStatus(ServiceControllerStatus.Stopped)

                lblStatus.Text = "Starte Dienst..."
                _localVMCS.Start()

                _localVMCS.WaitForStatus(ServiceControllerStatus.Running)
                RefreshInfo()
            Catch
                ' ignorieren
            End Try

        Else
            ' demozeitraum abgelaufen
            lblerror.Text = "Der 30tägige Demo-Zeitraum ist abgelaufen. Bitte erwerben Sie eine Lizenz um das Produkt weiterhin auszuführen!"
        End If
    End Sub

End Class
