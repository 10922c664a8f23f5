' Stand-in for NX, not part of the product: does NX's part of running a library.
' nx.exe LIBRARY loads the library, calls its Main, then asks its GetUnloadOption and prints it.
Imports System.IO
Imports System.Reflection
Imports NXOpen

Module nx

    <STAThread()>
    Sub Main(ByVal args As String())
        Dim library = Assembly.LoadFrom(args(0))
        ' What the library brings beside it is found in its folder, whatever version is asked for.
        AddHandler AppDomain.CurrentDomain.AssemblyResolve, _
            Function(sender, e) LoadBeside(library, New AssemblyName(e.Name).Name & ".dll")
        Run(library, "Main")
        Dim answer As Session.LibraryUnloadOption = Run(library, "GetUnloadOption", args(0))
        Console.WriteLine("Unload option: " & answer.ToString)
    End Sub

    Private Function LoadBeside(ByVal library As Assembly, ByVal fileName As String) As Assembly
        Dim candidate = Path.Combine(Path.GetDirectoryName(library.Location), fileName)
        Return If(File.Exists(candidate), Assembly.LoadFrom(candidate), Nothing)
    End Function

    Private Function Run(ByVal library As Assembly, ByVal name As String, ByVal ParamArray arguments As Object()) As Object
        For Each type In library.GetTypes
            Dim method = type.GetMethod(name, BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic)
            If method IsNot Nothing Then Return method.Invoke(Nothing, arguments)
        Next
        Throw New MissingMethodException(library.GetName.Name, name)
    End Function

End Module
