Imports System.IO
Imports System.Reflection
Imports System.ServiceProcess

''' <summary>
''' Hosts the service in this process the way mono-service does: LeadAssembler.exe's own Main runs in
''' an application domain based in the exe's folder with the exe's settings file, and the service it
''' hands to ServiceBase.Run comes back to the test. Mono reads the settings of the domain's entry
''' assembly, which the test runner's own domain lacks.
''' </summary>
Public Class ServiceDomain
    Inherits MarshalByRefObject

    Private services As ServiceBase()

    ''' <summary>A service started by Main in a domain of its own, writing to this process's event log folder.</summary>
    Public Shared Function NewService() As Global.LeadAssembler.LeadAssembler
        Directory.CreateDirectory(EventLogFolder)
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
        Dim setup As New AppDomainSetup With {.ApplicationBase = folder, .ConfigurationFile = Path.Combine(folder, "LeadAssembler.exe.config")}
        Dim domain As AppDomain = AppDomain.CreateDomain("LeadAssembler", Nothing, setup)
        Dim host As ServiceDomain = CType(domain.CreateInstanceAndUnwrap(GetType(ServiceDomain).Assembly.FullName, GetType(ServiceDomain).FullName), ServiceDomain)
        Return host.RunMain()
    End Function

    Public Function RunMain() As Global.LeadAssembler.LeadAssembler
        ' mono-service's hook: ServiceBase.Run hands the services to this callback.
        Dim hook As FieldInfo = GetType(ServiceBase).GetField("RunService", BindingFlags.Static Or BindingFlags.NonPublic)
        hook.SetValue(Nothing, [Delegate].CreateDelegate(hook.FieldType, Me, "Capture"))
        AppDomain.CurrentDomain.ExecuteAssembly(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "LeadAssembler.exe"))
        Return CType(services(0), Global.LeadAssembler.LeadAssembler)
    End Function

    Private Sub Capture(ByVal started As ServiceBase())
        services = started
    End Sub
End Class
