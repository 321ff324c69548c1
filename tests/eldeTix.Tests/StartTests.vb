''' <summary>
''' Runs the program's Main end to end with a one-row status table, a configuration and a local
''' manifest file, then checks what Main opened and which settings it saved. RunMain resets settings
''' and module state first, points ManifestUrl's default at the manifest, and relies on a timer that
''' clicks Exit in the tray once Main has set its scheduler.
''' </summary>
Public Class StartTests
    ''' <summary>
    ''' Runs Main over the configuration groups and the manifest, as at a first start: the settings
    ''' hold their defaults, with the manifest's address as ManifestUrl's. Clicks Exit once the
    ''' scheduler has started, and returns the windows that Main opened.
    ''' </summary>
    Private Shared Function RunMain(ByVal groups As String, ByVal manifest As String, ByVal manifestUrl As String) As List(Of Form)
        NewTable("Spooler|Print Spooler|Running")
        Config(groups)
        File.WriteAllText(manifest, "<Manifest><Version>0.1.0.0</Version><DownloadUrl>file:///nowhere</DownloadUrl>" &
                          manifestUrl & "</Manifest>")
        Dim settings = Global.eldeTix.My.MySettings.Default
        Dim address = settings.Properties("ManifestUrl")
        ' The shipped default is kept so the Finally block can restore it even if Main throws.
        Dim shipped As Object = address.DefaultValue
        address.DefaultValue = New Uri(manifest).AbsoluteUri
        ' Reset brings every setting back to its default, including the file address just set.
        settings.Reset()
        eldeTix.allServices.Clear()
        ' Clearing the scheduler makes the timer wait until Main sets it again.
        eldeTix.scheduler = Nothing

        ' Once the scheduler has started, Main is in its message loop: Exit ends it.
        Dim exitClicked As Date? = Nothing
        ' A Windows Forms timer ticks inside Main's own message loop, so it can click Exit there.
        Dim exiter As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler exiter.Tick, Sub()
                                    If exitClicked Is Nothing AndAlso eldeTix.scheduler IsNot Nothing Then
                                        exitClicked = Date.Now
                                        Item(Tray().Items, "Exit").PerformClick()
                                    ElseIf Date.Now - exitClicked > TimeSpan.FromSeconds(5) Then
                                        Application.Exit()
                                    End If
                                End Sub
        exiter.Start()
        Dim opened As List(Of Form)
        Try
            opened = Closing(AddressOf eldeTix.Main)
        Finally
            address.DefaultValue = shipped
        End Try

        exiter.Stop()
        Assert.True(Date.Now - exitClicked < TimeSpan.FromSeconds(5), "Exit did not end Main")
        ' The module's notify field is read by reflection.
        Assert.False(CType(ModuleMember("notify").GetValue(Nothing), NotifyIcon).Visible, "Exit left the tray icon up")
        ' Reload rereads the stored values, so the check shows that Main saved the date.
        settings.Reload()
        Assert.Equal(Date.Today, settings.LastVersionCheck)
        Return opened
    End Function

    <Fact>
    Public Sub Main_opens_the_configuration_dialog_checks_for_updates_and_ends_on_Exit()
        OnUi(Sub()
                 Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
                 Directory.CreateDirectory(folder)
                 Dim moved As String = New Uri(Path.Combine(folder, "moved.xml")).AbsoluteUri
                 Dim opened = RunMain("", Path.Combine(folder, "manifest.xml"), "<ManifestUrl>" & moved & "</ManifestUrl>")
                 ' With no groups configured, the configuration dialog is the only window.
                 Assert.IsType(Of CreateConfigForm)(Assert.Single(opened))
                 ' The manifest's own ManifestUrl replaces the checked address, though moved.xml
                 ' does not exist.
                 Assert.Equal(moved, Global.eldeTix.My.MySettings.Default.ManifestUrl)
             End Sub)
    End Sub

    <Fact>
    Public Sub Main_keeps_the_manifest_address_that_it_checked()
        OnUi(Sub()
                 Dim manifest As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
                 Dim opened = RunMain("<ServiceGroup name=""Print"" mustHaveAll=""true""><Service name=""Print Spooler"" displayName=""Spooler"" /></ServiceGroup>",
                                      manifest, "")
                 ' Here the manifest names no ManifestUrl, so the setting keeps the address that
                 ' was checked.
                 Assert.Empty(opened)
                 Assert.Equal(New Uri(manifest).AbsoluteUri, Global.eldeTix.My.MySettings.Default.ManifestUrl)
             End Sub)
    End Sub
End Class
