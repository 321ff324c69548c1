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
                 Dim exiter As New Windows.Forms.Timer With {.Interval = 100}
                 AddHandler exiter.Tick, Sub()
                                             If eldeTix.scheduler IsNot Nothing Then
                                                 exiter.Stop()
                                                 Item(Tray().Items, "Exit").PerformClick()
                                             End If
                                         End Sub
                 exiter.Start()
                 Dim opened = Closing(AddressOf eldeTix.Main)

                 Assert.IsType(Of CreateConfigForm)(Assert.Single(opened))
                 Assert.Equal(moved, settings.ManifestUrl)
                 Assert.Equal(Date.Today, settings.LastVersionCheck)
             End Sub)
    End Sub
End Class
