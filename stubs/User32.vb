' Stand-in for user32's SystemParametersInfo, which there is no user32.dll to serve here.
' For SPI_SETDESKWALLPAPER with SPIF_UPDATEINIFILE it keeps the picture as the Wallpaper
' value of HKCU\Control Panel\Desktop, as Windows does; there is no desktop to repaint.
Public Module User32

    Public Function SystemParametersInfo(ByVal uAction As Integer, ByVal uParam As Integer, ByVal lpvParam As String, ByVal fuWinIni As Integer) As Integer
        If uAction = 20 AndAlso (fuWinIni And 1) <> 0 Then
            Using Desktop As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Control Panel\Desktop")
                Desktop.SetValue("Wallpaper", lpvParam)
            End Using
        End If
        Return 1
    End Function

End Module
