''' <summary>
''' Shows the running Windows release and service pack in two labels when the form is built. The
''' constructor fills lblOS from GetOSVersion, which maps Environment.OSVersion's platform and
''' version numbers to a name, after InitializeComponent has created the labels.
''' </summary>
Public Class Form1

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        lblOS.Text = GetOSVersion()
        lblServicePack.Text = Environment.OSVersion.ServicePack
    End Sub

    Public Function GetOSVersion() As String
        Select Case Environment.OSVersion.Platform
            Case PlatformID.Win32S
                Return "Win 3.1"
            Case PlatformID.Win32Windows
                ' Only Minor separates these releases: version 4.10 gives Minor 10, so "Windows
                ' 98".
                Select Case Environment.OSVersion.Version.Minor
                    Case 0
                        Return "Windows 95"
                    Case 10
                        Return "Windows 98"
                    Case 90
                        Return "Windows ME"
                    Case Else
                        Return "Onbekend"
                End Select
            Case PlatformID.Win32NT
                ' Major picks the family and Minor refines 5 and 6: version 6.1 yields "Windows 7
                ' / Windows Server 2008 R2", while Major 3 returns "NT 3.51" whatever its minor.
                Select Case Environment.OSVersion.Version.Major
                    Case 3
                        Return "NT 3.51"
                    Case 4
                        Return "NT 4.0"
                    Case 5
                        Select Case Environment.OSVersion.Version.Minor
                            Case 0
                                Return "Windows 2000"
                            Case 1
                                Return "Windows XP"
                            Case 2
                                Return "Windows 2003"
                            Case Else
                                Return "Onbekend"
                        End Select
                    Case 6
                        Select Case Environment.OSVersion.Version.Minor
                            Case 0
                                Return "Windows Vista / Windows Server 2008"
                            Case 1
                                Return "Windows 7 / Windows Server 2008 R2"
                            Case Else
                                Return "Onbekend"
                        End Select
                    Case Else
                        Return "Onbekend"
                End Select
            Case PlatformID.WinCE
                Return "Windows CE"
        End Select

        ' Reached only when the platform matches none of the four cases, such as Unix, so lblOS
        ' gets Nothing.
        Return Nothing
    End Function
End Class
