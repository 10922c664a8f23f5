Imports NXOpen

Module unload

    ''' <summary>
    ''' NX unloads this library as soon as the run ends.
    ''' </summary>
    Function GetUnloadOption(ByVal dummy As String) As Integer

        'Unloads the image immediately after execution within NX
        GetUnloadOption = Session.LibraryUnloadOption.Immediately

    End Function

End Module
