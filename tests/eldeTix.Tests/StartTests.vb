Public Class StartTests
    <Fact>
    Public Sub Main_opens_the_configuration_dialog_checks_for_updates_and_ends_on_Exit()
        OnUi(Sub()
                 Dim table As String = NewTable("Spooler|Print Spooler|Running")
                 Config("")
                 Dim manifest As String = Path.Combine(Path.GetDirectoryName(table), "manifest.xml")
                 Dim moved As String = New Uri(Path.Combine(Path.GetDirectoryName(table), "moved.xml")).AbsoluteUri
                 File.WriteAllText(manifest, "<Manifest><Version>0.1.0.0</Version><DownloadUrl>file:///nowhere</DownloadUrl>" &
                                   "<ManifestUrl>" & moved & "</ManifestUrl></Manifest>")
                 Dim settings = Global.eldeTix.My.MySettings.Default
                 settings.ManifestUrl = New Uri(manifest).AbsoluteUri
                 settings.LastVersionCheck = #1/1/2000#
                 eldeTix.allServices.Clear()
                 eldeTix.scheduler = Nothing

                 ' Once the scheduler has started, Main is in its message loop: Exit ends it.
                 Dim exitClicked As Date? = Nothing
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
                 Dim opened = Closing(AddressOf eldeTix.Main)

                 exiter.Stop()
                 Assert.True(Date.Now - exitClicked < TimeSpan.FromSeconds(5), "Exit did not end Main")
                 Assert.IsType(Of CreateConfigForm)(Assert.Single(opened))
                 settings.Reload()
                 Assert.Equal(moved, settings.ManifestUrl)
                 Assert.Equal(Date.Today, settings.LastVersionCheck)
             End Sub)
    End Sub
End Class
