' Stand-in for the maker's pelneroAppUpdater library: checks a manifest for a newer version of
' the program. The manifest is a small XML file:
'   <Manifest>
'     <Version>2.0.0.0</Version>
'     <DownloadUrl>http://127.0.0.1:8000/eldeTix.zip</DownloadUrl>
'     <ManifestUrl>http://127.0.0.1:8000/moved.xml</ManifestUrl>  (optional: a new address)
'   </Manifest>
Imports System.Net
Imports System.Reflection
Imports System.Windows.Forms
Imports System.Xml.Linq

''' <summary>
''' Skips the check when lastCheck is today or later; otherwise it downloads the manifest with a
''' five-second timeout, adopts and announces a changed ManifestUrl, and compares Version with the
''' calling assembly's version, offering to open DownloadUrl when newer. Failed checks and the
''' no-update case show a message box only when silent is false.
''' </summary>
Public Class Updater
    Public Property ManifestUrl As String
    Private lastCheck As Date
    Private program As Assembly

    Public Event NewManifestUrl(ByVal url As String)
    Public Event UpdaterLog(ByVal message As String)

    ''' <summary>
    ''' The program whose version is checked is the one that creates the updater.
    ''' </summary>
    <Runtime.CompilerServices.MethodImpl(Runtime.CompilerServices.MethodImplOptions.NoInlining)>
    Public Sub New(ByVal manifestUrl As String, ByVal lastCheck As Date, ByVal culture As String)
        Me.ManifestUrl = manifestUrl
        Me.lastCheck = lastCheck
        program = Assembly.GetCallingAssembly()
    End Sub

    ''' <summary>
    ''' Checks once a day. silent keeps quiet when there is no update or the check failed.
    ''' </summary>
    Public Sub CheckUpdates(ByVal silent As Boolean)
        If lastCheck >= Date.Today Then
            RaiseEvent UpdaterLog("Already checked today.")
            Exit Sub
        End If
        Dim manifest As XElement
        Try
            RaiseEvent UpdaterLog("Downloading " & ManifestUrl)
            Dim request As WebRequest = WebRequest.Create(ManifestUrl)
            request.Timeout = 5000
            Using response As WebResponse = request.GetResponse()
                manifest = XElement.Load(response.GetResponseStream())
            End Using
        Catch ex As Exception
            RaiseEvent UpdaterLog("Update check failed: " & ex.Message)
            If Not silent Then MessageBox.Show("The update check failed: " & ex.Message, "eldeTix")
            Exit Sub
        End Try

        Dim movedTo As String = CStr(manifest.Element("ManifestUrl"))
        If Not String.IsNullOrEmpty(movedTo) AndAlso movedTo <> ManifestUrl Then
            ManifestUrl = movedTo
            RaiseEvent UpdaterLog("The manifest moved to " & movedTo)
            RaiseEvent NewManifestUrl(movedTo)
        End If

        Dim newest As Version = Nothing
        If Not Version.TryParse(CStr(manifest.Element("Version")), newest) Then
            RaiseEvent UpdaterLog("The manifest names no valid version.")
            If Not silent Then MessageBox.Show("The update check failed: the manifest names no valid version.", "eldeTix")
            Exit Sub
        End If
        Dim current As Version = program.GetName().Version
        If newest > current Then
            Dim download As String = CStr(manifest.Element("DownloadUrl"))
            RaiseEvent UpdaterLog("Version " & newest.ToString() & " is available at " & download)
            If MessageBox.Show("Version " & newest.ToString() & " is available (this is " & current.ToString() & ")." &
                               Environment.NewLine & "Open " & download & "?", "eldeTix",
                               MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
                Try
                    Process.Start(download)
                Catch ex As Exception
                    RaiseEvent UpdaterLog("Could not open " & download & ": " & ex.Message)
                End Try
            End If
        Else
            RaiseEvent UpdaterLog("No update: " & current.ToString() & " is the newest.")
            If Not silent Then MessageBox.Show("eldeTix " & current.ToString() & " is up to date.", "eldeTix")
        End If
    End Sub
End Class
