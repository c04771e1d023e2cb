Imports System.IO

' Mono keeps HKEY_CLASSES_ROOT and HKEY_LOCAL_MACHINE in one store for the whole machine
' (/etc/mono/registry) unless MONO_REGISTRY_PATH names another. This test framework points it into the
' test run's HOME before any test opens those hives, so the tests touch a throwaway registry only.
<Assembly: TestFramework("MachineRegistryInHome", "NorlaRia.RegistryTweaks.Tests")>
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class MachineRegistryInHome
    Inherits Xunit.Sdk.XunitTestFramework

    Public Sub New(ByVal sink As Xunit.Abstractions.IMessageSink)
        MyBase.New(sink)
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), ".mono", "machine-registry"))
    End Sub
End Class
