''' <summary>
''' Trial check at start. The key strings are set and reversed by the code in Module3, the days are
''' counted in the registry and in the date file, and Form4 is shown once the trial is over.
''' </summary>
Module sichern
    Public Sub CheckTestVersion()
        Call SetRegistryKeyStrings()
        Call pixel28x28_skalieren()
        ' The days counted, shown by Button26.
        mku_testversion = itage_wird_genommen
    End Sub
End Module
