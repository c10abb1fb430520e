' Runs the assembly named by the "assemblyfile" app setting in a new application domain restricted
' by a policy level loaded from a file, then reports any error.
Imports System.Security
Imports System.Security.Policy
Imports System.Configuration

Module Module1

    Sub Main(ByVal args() As String)
        Try

            Dim ConfigFile As String = "applicationsec.config"
            Dim MyEvidence As System.Security.Policy.Evidence
            Dim AssemblyFile As String = System.Configuration.ConfigurationSettings.AppSettings("assemblyfile")
            Dim Level As PolicyLevel = SecurityManager.LoadPolicyLevelFromFile(ConfigFile, PolicyLevelType.AppDomain)

            Dim SandBoxDomain As AppDomain = AppDomain.CreateDomain("SandBoxDomain", MyEvidence)
            ' The policy must be applied before ExecuteAssembly so that the loaded code runs under
            ' it.
            SandBoxDomain.SetAppDomainPolicy(Level)

            SandBoxDomain.ExecuteAssembly(AssemblyFile)

        Catch e As Exception
            Console.WriteLine(e.Message)
            Console.WriteLine(e.StackTrace)
        Finally
            ' This runs on both success and failure, keeping the console open until a line is
            ' entered.
            Console.WriteLine("Hit any key to exit")
            Console.ReadLine()
        End Try
    End Sub

End Module
