Public Class SettingsTests
    Inherits Harness

    <Fact>
    Public Sub TimerFieldReachesTimerAndBar()
        Start()
        Console.WriteLine("Value=" & _FormCfg._UD_Time.Value & " Text=[" & _FormCfg._UD_Time.Text & "] Max=" & _FormMain._Prg.Maximum & " IntTim=" & _IntTim)
        _FormCfg._SetVal()
        Console.WriteLine("Value=" & _FormCfg._UD_Time.Value & " Text=[" & _FormCfg._UD_Time.Text & "] Max=" & _FormMain._Prg.Maximum & " IntTim=" & _IntTim)
        _FormCfg.Show()
        Application.DoEvents()
        Console.WriteLine("Value=" & _FormCfg._UD_Time.Value & " Text=[" & _FormCfg._UD_Time.Text & "] Max=" & _FormMain._Prg.Maximum & " IntTim=" & _IntTim)
        _FormCfg._UD_Time.UpButton()
        Console.WriteLine("Value=" & _FormCfg._UD_Time.Value & " Text=[" & _FormCfg._UD_Time.Text & "] Max=" & _FormMain._Prg.Maximum & " IntTim=" & _IntTim)
        _FormCfg._UD_Time.Text = "12"
        Console.WriteLine("Value=" & _FormCfg._UD_Time.Value & " Text=[" & _FormCfg._UD_Time.Text & "] Max=" & _FormMain._Prg.Maximum & " IntTim=" & _IntTim)
    End Sub
End Class
