Imports System.IO

''' <summary>
''' Runs a job in a fresh AppDomain with this assembly's config file: on Mono, a test elsewhere
''' that touches System.Web replaces the configuration of xunit's AppDomain.
''' </summary>
Friend Module FreshDomain

    ''' <summary>
    ''' Calls the public method named job on a new instance of jobs, a MarshalByRefObject. Given a
    ''' settings file, the job keeps its settings there and its user profile (the application data
    ''' folder) in Profile(jobs) instead of the user's own. The tests run one at a time (App.config).
    ''' </summary>
    Friend Sub Run(ByVal jobs As Type, ByVal job As String, Optional ByVal settings As String = Nothing)
        Dim setup As New AppDomainSetup()
        setup.ApplicationBase = AppDomain.CurrentDomain.BaseDirectory
        setup.ConfigurationFile = AppDomain.CurrentDomain.SetupInformation.ConfigurationFile
        Dim home As String = Environment.GetEnvironmentVariable("XDG_CONFIG_HOME")
        If Not settings Is Nothing Then
            setup.ConfigurationFile = Path.Combine(setup.ApplicationBase, jobs.Name & ".config")
            File.WriteAllText(setup.ConfigurationFile, File.ReadAllText(AppDomain.CurrentDomain.SetupInformation.ConfigurationFile).Replace("Shipper.Tests.settings", settings))
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Profile(jobs))
        End If
        Dim domain As AppDomain = AppDomain.CreateDomain(job, Nothing, setup)
        Try
            CallByName(domain.CreateInstanceAndUnwrap(jobs.Assembly.FullName, jobs.FullName), job, CallType.Method)
        Finally
            AppDomain.Unload(domain)
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", home)
        End Try
    End Sub

    Friend Function Profile(ByVal jobs As Type) As String
        Return Path.Combine(Path.GetTempPath(), "Shipper.Tests", jobs.Name)
    End Function

End Module
