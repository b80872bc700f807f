Imports Microsoft.Win32

Public Class AeroTests
    Inherits FormTest

    Private Const DwmKey As String = "HKEY_CURRENT_USER\Software\Microsoft\Windows\DWM"

    <Fact>
    Public Sub GlassSettingRoundTripsThroughTheRegistry()
        Form = ShowForm()
        Form.AeroGlassEnabled = False
        Assert.False(Form.AeroGlassEnabled)
        Form.AeroGlassEnabled = True
        Assert.True(Form.AeroGlassEnabled)
    End Sub

    <Fact>
    Public Sub CurrentColorReadsTheColorizationDWordAsArgb()
        Registry.SetValue(DwmKey, "ColorizationColor", &HC40078D7, RegistryValueKind.DWord)
        Assert.Equal(Color.FromArgb(&HC40078D7), AeroForm.CurrentAeroColor)
    End Sub

    <Fact>
    Public Sub WithNoCompositorTheFormStaysWhiteWithVisibleLabels()
        Form = ShowForm()
        Assert.False(Form.AeroEnabled)
        Form.AeroEnabled = True
        Assert.False(Form.AeroEnabled)

        Form.Refresh()
        Application.DoEvents()
        Assert.Equal(Color.White.ToArgb(), Form.BackColor.ToArgb())
        Assert.True(Form.Label2.Visible)
        Assert.True(Form.Label3.Visible)
    End Sub

End Class
