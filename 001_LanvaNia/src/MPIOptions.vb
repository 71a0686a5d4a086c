' Lets the user pick the computer that runs the MPI service: a scan walks every domain the WinNT
' directory provider lists and, for each computer in it, decides whether MPI is present. The local
' machine is checked by looking for an "mpd" process; any other machine must answer one ping and
' then report a service named "mpich_mpd" over WMI. Matching names are added in lower case to
' ComputersList, and picking one copies it into txtCurrent, which CurrentMpiComputer exposes. The
' same typed username and password are used for both the directory root and the WMI connection.
Imports System.Runtime.InteropServices
Imports System.Management
Imports System.DirectoryServices

Public Class MPIOptions
    Inherits System.Windows.Forms.Form


#Region " Drag ""n"" Drop / List Item Selection "

    Dim MovingItem As Object
    Dim DropIndex As Integer
    Dim MovingIndex As Integer
    Dim MustSwap As Boolean = False
    Dim LD_MouseDown As Boolean

#End Region

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Reads and writes the text box directly, so a caller sees the user's edits and any later list
    ''' selection, which overwrites this value.
    ''' </summary>
    Public Property CurrentMpiComputer() As String
        Get
            Return txtCurrent.Text
        End Get
        Set(ByVal Value As String)
            txtCurrent.Text = Value
        End Set
    End Property

    Public Property CurrentMap() As String
        Get
            Return txtMap.Text
        End Get
        Set(ByVal Value As String)
            txtMap.Text = Value
        End Set
    End Property

    Public Property CurrentMapAs() As String
        Get
            Return txtMapAs.Text
        End Get
        Set(ByVal Value As String)
            txtMapAs.Text = Value
        End Set
    End Property

    Private Sub FindComputers()

        ' Both fields are required because they are passed to the directory root here and again to
        ' the WMI connection options for every remote check.
        If txtPassword.Text.Length = 0 Or txtUser.Text.Length = 0 Then
            MsgBox("Please specify a Username and Password with Administrator privileges", MsgBoxStyle.Information Or MsgBoxStyle.OKOnly, "Information")
            Exit Sub
        End If

        ' Cleared first so every scan starts with an empty list.
        ComputersList.Items.Clear()
        ' The root "WinNT:" entry lists domains and workgroups as its children.
        Dim WinNT As New DirectoryEntry("WinNT:", txtUser.Text, txtPassword.Text)
        Try
            Dim dirDomains, dirComputers As DirectoryEntry
            Dim strDomainSchema, strComputerSchema As String
            WinNT.Path = "WinNT:"
            '   iterate through the domains
            For Each dirDomains In WinNT.Children
                strDomainSchema = dirDomains.SchemaClassName
                If strDomainSchema = "Domain" Then
                    '           get the computers in those domains
                    Dim dirDomains2 As New DirectoryEntry()
                    dirDomains2.Path = "WinNT://" + dirDomains.Name
                    For Each dirComputers In dirDomains2.Children
                        strComputerSchema = dirComputers.SchemaClassName
                        If strComputerSchema = "Computer" Then
                            ' The scan runs on the UI thread and blocks message handling, so these
                            ' explicit Refresh calls are what keep the status label and list
                            ' repainting during a long scan.
                            lblScanning.Text = "Scanning " + dirComputers.Name
                            lblScanning.Refresh()
                            ComputersList.Refresh()
                            Me.Refresh()
                            If System.Environment.MachineName = dirComputers.Name Then
                                If (MPIOnLocalMachine()) Then
                                    lblScanning.Text = "Found MPI Service on " + dirComputers.Name
                                    lblScanning.Refresh()
                                    ComputersList.Items.Add(LCase(dirComputers.Name))
                                End If
                            Else
                                If (MPIOnRemoteMachine(dirComputers.Name)) Then
                                    lblScanning.Text = "Found MPI Service on " + dirComputers.Name
                                    lblScanning.Refresh()
                                    ComputersList.Items.Add(LCase(dirComputers.Name))
                                End If
                            End If

                        End If
                    Next
                    dirDomains2.Dispose()
                End If
            Next
        Catch ee As ExternalException
            MsgBox("ExternalException")
        Catch eee As ManagementException
            MsgBox("Please specify a Username and Password with Administrator privileges", MsgBoxStyle.Information Or MsgBoxStyle.OKOnly, "Information")
        Catch ex As Exception
            MsgBox("Error While Reading Directories")
        End Try
        ' Placed after the Try so the root entry is disposed whether the scan finished or failed.
        WinNT.Dispose()

        ComputersList.Refresh()
        lblScanning.Text = "Finished scanning."
        lblScanning.Refresh()

    End Sub

    ''' <summary>
    ''' The process name is compared in upper case on both sides, so "MPD" or "Mpd" also count, and
    ''' the loop stops at the first match.
    ''' </summary>
    Public Function MPIOnLocalMachine() As Boolean
        Dim MPIOnLocalMachine_Temp As Boolean = False
        Dim Proc As Process


        'Determine whether mpd is running
        '--------------------------------------------------------------------------------------------------
        For Each Proc In System.Diagnostics.Process.GetProcesses
            If (UCase(Proc.ProcessName) = UCase("mpd")) Then

                MPIOnLocalMachine_Temp = True

                Exit For

            End If
        Next

        MPIOnLocalMachine = MPIOnLocalMachine_Temp

    End Function

    ''' <summary>
    ''' The result stays False unless the service is found; an unanswered ping, a failure to start
    ''' ping, a blank name or any WMI error all jump to OutOfFn with that value.
    ''' </summary>
    Private Function MPIOnRemoteMachine(ByVal RemoteComputer As String) As Boolean

        Dim MPIOnRemoteMachine_Temp As Boolean = False
        Try
            lblScanning.Text = "Ping " + RemoteComputer
            lblScanning.Refresh()

            ' One ping that waits at most 100 ms for the answer. A nonzero exit code (no answer)
            ' skips the computer. The console window is hidden.
            Dim Ping As Process = Process.Start(New ProcessStartInfo("ping", """" + RemoteComputer + """ -w 100 -n 1") With {.WindowStyle = ProcessWindowStyle.Hidden})
            ' Blocks until ping exits; exit code 0 means a reply came back within the 100 ms wait
            ' of the single echo request.
            Ping.WaitForExit()
            If (Ping.ExitCode <> 0) Then
                GoTo OutOfFn
            End If
            lblScanning.Text = "Successfull Ping to " + RemoteComputer
            lblScanning.Refresh()
        Catch
            MsgBox("Error pinging " + RemoteComputer)
            GoTo OutOfFn
        End Try

        lblScanning.Text = "Searching for MPI Service on " + RemoteComputer
        lblScanning.Refresh()


        Dim query As [String] = "SELECT * FROM Win32_Service"
        If (RemoteComputer.Trim().Length = 0) Then
            MsgBox("Must enter machine IP address or name.")
            GoTo OutOfFn
        End If

        Try
            Dim options As New ConnectionOptions()
            options.Username = txtUser.Text
            options.Password = txtPassword.Text
            ' Call-level authentication checks the credentials at the start of each call to the
            ' remote machine.
            options.Authentication = AuthenticationLevel.Call

            ' For a computer named "node7" the scope becomes "\\node7\root\cimv2".
            Dim scope As New ManagementScope("\\" + RemoteComputer + "\root\cimv2", options)

            Dim objectQuery As New ObjectQuery(query)

            Dim enumOptions As New System.Management.EnumerationOptions()
            ' Limits how long the enumeration of services waits, so a slow host delays the scan by
            ' a short time only.
            enumOptions.Timeout = TimeSpan.FromMilliseconds(100)
            ' Connect to the remote computer by using
            ' The specified scope (namespace), query, and credentials.
            Dim searcher As New ManagementObjectSearcher(scope, objectQuery, enumOptions)

            ' Define an object to contain the returned collection of services.
            Dim remoteServices As ManagementObjectCollection = Nothing

            '   Put the output of the query into the remoteServices object collection.
            remoteServices = searcher.Get()

            Dim remoteService As ManagementObject
            For Each remoteService In remoteServices
                ' The loop does not stop on a match; every service is still read, and any entry
                ' named "mpich_mpd" sets the result.
                If remoteService("Name") = "mpich_mpd" Then
                    MPIOnRemoteMachine_Temp = True
                End If
            Next
            searcher.Dispose()


        Catch ee As ExternalException
            MsgBox("ExternalException")
        Catch eee As ManagementException
            MsgBox("Please specify a Username and Password with Administrator privileges", MsgBoxStyle.Information Or MsgBoxStyle.OKOnly, "Information")
        Catch ex As Exception
            MsgBox("Error While Reading Directories")
        End Try


' Single exit point shared by the normal path and every GoTo above.
OutOfFn:
        MPIOnRemoteMachine = MPIOnRemoteMachine_Temp

    End Function
    ''' <summary>
    ''' Refresh repaints the form before the modal box; once it is closed, the whole scan runs
    ''' before the click handler returns.
    ''' </summary>
    Private Sub ButtonFindComputers_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonFindComputers.Click
        Me.Refresh()
        MsgBox("A list of the available computers will be constructed. This may take a while depending on the number of computers in your network", MsgBoxStyle.Information Or MsgBoxStyle.OKOnly)
        FindComputers()
    End Sub


    Private Sub ComputersList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComputersList.SelectedIndexChanged
        ' The selected item is the lower-cased computer name that FindComputers added, and it
        ' replaces whatever was typed in txtCurrent.
        txtCurrent.Text = ComputersList.SelectedItem
    End Sub
End Class
