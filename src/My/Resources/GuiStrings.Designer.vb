Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class GuiStrings
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("eldeTix.GuiStrings", GetType(GuiStrings).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to About eldeTix.
        '''</summary>
        Friend Shared ReadOnly Property AboutCaption() As String
            Get
                Return ResourceManager.GetString("AboutCaption", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up the localized text of the about box.
        '''</summary>
        Friend Shared ReadOnly Property AboutText() As String
            Get
                Return ResourceManager.GetString("AboutText", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Add.
        '''</summary>
        Friend Shared ReadOnly Property Add() As String
            Get
                Return ResourceManager.GetString("Add", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to All.
        '''</summary>
        Friend Shared ReadOnly Property All() As String
            Get
                Return ResourceManager.GetString("All", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Arguments.
        '''</summary>
        Friend Shared ReadOnly Property Arguments() As String
            Get
                Return ResourceManager.GetString("Arguments", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Available services.
        '''</summary>
        Friend Shared ReadOnly Property AvailableServices() As String
            Get
                Return ResourceManager.GetString("AvailableServices", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Close.
        '''</summary>
        Friend Shared ReadOnly Property Close() As String
            Get
                Return ResourceManager.GetString("Close", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Create scheduler configuration.
        '''</summary>
        Friend Shared ReadOnly Property CreateConfigurationCaption() As String
            Get
                Return ResourceManager.GetString("CreateConfigurationCaption", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Delay.
        '''</summary>
        Friend Shared ReadOnly Property Delay() As String
            Get
                Return ResourceManager.GetString("Delay", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Delete.
        '''</summary>
        Friend Shared ReadOnly Property Delete() As String
            Get
                Return ResourceManager.GetString("Delete", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Description.
        '''</summary>
        Friend Shared ReadOnly Property Description() As String
            Get
                Return ResourceManager.GetString("Description", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Display Name.
        '''</summary>
        Friend Shared ReadOnly Property DisplayName() As String
            Get
                Return ResourceManager.GetString("DisplayName", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Donate.
        '''</summary>
        Friend Shared ReadOnly Property Donate() As String
            Get
                Return ResourceManager.GetString("Donate", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Executable.
        '''</summary>
        Friend Shared ReadOnly Property Executable() As String
            Get
                Return ResourceManager.GetString("Executable", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Groups.
        '''</summary>
        Friend Shared ReadOnly Property Groups() As String
            Get
                Return ResourceManager.GetString("Groups", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Minutes.
        '''</summary>
        Friend Shared ReadOnly Property Minutes() As String
            Get
                Return ResourceManager.GetString("Minutes", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to About.
        '''</summary>
        Friend Shared ReadOnly Property MnuAbout() As String
            Get
                Return ResourceManager.GetString("MnuAbout", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Exit.
        '''</summary>
        Friend Shared ReadOnly Property MnuExit() As String
            Get
                Return ResourceManager.GetString("MnuExit", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to All services must exist for group to be visible.
        '''</summary>
        Friend Shared ReadOnly Property MustHaveAll() As String
            Get
                Return ResourceManager.GetString("MustHaveAll", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to No group selected.
        '''</summary>
        Friend Shared ReadOnly Property NoGroupSelected() As String
            Get
                Return ResourceManager.GetString("NoGroupSelected", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to No service selected.
        '''</summary>
        Friend Shared ReadOnly Property NoneSelected() As String
            Get
                Return ResourceManager.GetString("NoneSelected", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Path.
        '''</summary>
        Friend Shared ReadOnly Property Path() As String
            Get
                Return ResourceManager.GetString("Path", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Path to executable.
        '''</summary>
        Friend Shared ReadOnly Property PathToExecutable() As String
            Get
                Return ResourceManager.GetString("PathToExecutable", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Pause.
        '''</summary>
        Friend Shared ReadOnly Property Pause() As String
            Get
                Return ResourceManager.GetString("Pause", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Repeat.
        '''</summary>
        Friend Shared ReadOnly Property Repeat() As String
            Get
                Return ResourceManager.GetString("Repeat", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Restart.
        '''</summary>
        Friend Shared ReadOnly Property Restart() As String
            Get
                Return ResourceManager.GetString("Restart", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Run now.
        '''</summary>
        Friend Shared ReadOnly Property RunNow() As String
            Get
                Return ResourceManager.GetString("RunNow", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Scheduler Configuration.
        '''</summary>
        Friend Shared ReadOnly Property SchedulerCaption() As String
            Get
                Return ResourceManager.GetString("SchedulerCaption", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Service.
        '''</summary>
        Friend Shared ReadOnly Property Service() As String
            Get
                Return ResourceManager.GetString("Service", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Service name.
        '''</summary>
        Friend Shared ReadOnly Property ServiceName() As String
            Get
                Return ResourceManager.GetString("ServiceName", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Services in group.
        '''</summary>
        Friend Shared ReadOnly Property ServicesInGroup() As String
            Get
                Return ResourceManager.GetString("ServicesInGroup", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Service Startup Types.
        '''</summary>
        Friend Shared ReadOnly Property ServiceStartupTypes() As String
            Get
                Return ResourceManager.GetString("ServiceStartupTypes", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Status.
        '''</summary>
        Friend Shared ReadOnly Property ServiceStatus() As String
            Get
                Return ResourceManager.GetString("ServiceStatus", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Start.
        '''</summary>
        Friend Shared ReadOnly Property Start() As String
            Get
                Return ResourceManager.GetString("Start", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Start parameters.
        '''</summary>
        Friend Shared ReadOnly Property StartParameters() As String
            Get
                Return ResourceManager.GetString("StartParameters", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Type.
        '''</summary>
        Friend Shared ReadOnly Property StartupType() As String
            Get
                Return ResourceManager.GetString("StartupType", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Stop.
        '''</summary>
        Friend Shared ReadOnly Property Stopx() As String
            Get
                Return ResourceManager.GetString("Stopx", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Times.
        '''</summary>
        Friend Shared ReadOnly Property Times() As String
            Get
                Return ResourceManager.GetString("Times", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Web Site.
        '''</summary>
        Friend Shared ReadOnly Property WebSite() As String
            Get
                Return ResourceManager.GetString("WebSite", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
