''' <summary>
''' Runs a job in a fresh AppDomain with this assembly's config file: on Mono, a test elsewhere
''' that touches System.Web replaces the configuration of xunit's AppDomain.
''' </summary>
Friend Module FreshDomain

    ''' <summary>
    ''' Calls the public method named job on a new instance of jobs, a MarshalByRefObject.
    ''' </summary>
    Friend Sub Run(ByVal jobs As Type, ByVal job As String)
        Dim setup As New AppDomainSetup()
        setup.ApplicationBase = AppDomain.CurrentDomain.BaseDirectory
        setup.ConfigurationFile = AppDomain.CurrentDomain.SetupInformation.ConfigurationFile
        Dim domain As AppDomain = AppDomain.CreateDomain(job, Nothing, setup)
        Try
            CallByName(domain.CreateInstanceAndUnwrap(jobs.Assembly.FullName, jobs.FullName), job, CallType.Method)
        Finally
            AppDomain.Unload(domain)
        End Try
    End Sub

End Module
