''' <summary>
''' On load, fills infotxt with two lines: an operating-system description built by GetOSVersion,
''' then the Excel result from isExcel. GetOSVersion maps Environment.OSVersion's platform and
''' version numbers to a name. It then adds an architecture label, the service pack and the build
''' number. isExcel reports whether an Excel interop Application can be created.
''' </summary>
Public Class info

    Private Sub info_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        infotxt.Text = GetOSVersion() & vbNewLine & "Microsoft Excel: " & isExcel()
    End Sub

    Friend Function GetOSVersion() As String
        Dim prefix As String
        ' "Unknown" remains whenever no case below matches, such as Win32NT with Major 6 and Minor
        ' 2, or Major 10.
        Dim osName As String = "Unknown"
        Select Case Environment.OSVersion.Platform
            Case PlatformID.Win32S
                osName = ("Windows 3.1")
            Case PlatformID.Win32Windows
                ' Only minors 0, 10 and 90 are named; any other minor on this platform leaves
                ' "Unknown".
                Select Case Environment.OSVersion.Version.Minor
                    Case 0
                        osName = ("Windows 95")
                    Case 10
                        Select Case Environment.OSVersion.Version.Revision.ToString()
                            Case "2222A"
                                osName = ("Windows 98 Second Edition")
                            Case Else
                                osName = ("Windows 98")
                        End Select
                    Case 90
                        osName = ("Windows ME")
                End Select
            Case PlatformID.Win32NT
                Select Case Environment.OSVersion.Version.Major
                    Case 3
                        osName = ("Windows NT 3.51")
                    Case 4
                        osName = ("Windows NT 4.0")
                    Case 5
                        Select Case Environment.OSVersion.Version.Minor
                            Case 0
                                osName = ("Windows 2000")
                            Case 1
                                osName = ("Windows XP")
                            Case 2
                                osName = ("Windows 2003")
                        End Select
                    Case 6
                        Select Case Environment.OSVersion.Version.Minor
                            Case 0
                                osName = ("Windows Vista")
                            Case 1
                                osName = ("Windows 7")
                        End Select
                End Select
            Case PlatformID.WinCE
                osName = ("Windows CE")
                Exit Select
            Case PlatformID.Unix
                osName = ("Unix")
                Exit Select
        End Select
        ' Reads the machine-level variable. AMD64 becomes "x64 Edition" and x86 becomes "x32
        ' Edition"; any other value, for example IA64, is passed through unchanged.
        If Environment.GetEnvironmentVariable("PROCESSOR_ARCHITECTURE", EnvironmentVariableTarget.Machine) = "AMD64" Then
            prefix = "x64 Edition"
        Else
            If Environment.GetEnvironmentVariable("PROCESSOR_ARCHITECTURE", EnvironmentVariableTarget.Machine) = "x86" Then
                prefix = "x32 Edition"
            Else
                prefix = Environment.GetEnvironmentVariable("PROCESSOR_ARCHITECTURE", EnvironmentVariableTarget.Machine)
            End If
        End If
        ' For Win32NT 6.1 on AMD64 with "Service Pack 1" and build 7601, this gives "Windows 7 x64
        ' Edition Service Pack 1 - Build: 7601".
        Return osName & " " & prefix & " " & Environment.OSVersion.ServicePack & " - Build: " & Environment.OSVersion.Version.Build
    End Function

    Public Function isExcel() As String
        Try

            ' Creating the COM Application throws when Excel cannot be started, so reaching the
            ' next line means Excel is available.
            Dim ex As New Microsoft.Office.Interop.Excel.Application
            Return "OK"

        Catch ex As Exception
            ' Any exception from the creation attempt lands here.
            Return "No encontrado."
        End Try
    End Function
End Class
