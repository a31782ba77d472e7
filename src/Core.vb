Namespace Windows
    Public Class Core
        ''' <summary>
        ''' True on Windows NT 6.x (Vista 6.0, 7 6.1, 8 6.2, 8.1 6.3), the versions with desktop
        ''' glass. The platform is checked too: Mono on Linux reports the kernel's version.
        ''' </summary>
        Public Shared Function RunningOnWinVistaOr7Or8() As Boolean
            Return Environment.OSVersion.Platform = PlatformID.Win32NT AndAlso _
                Environment.OSVersion.Version.Major = 6
        End Function
    End Class
End Namespace
