' Stand-in for Internet Explorer: a small WinForms program that loads the registered add-on modules and
' does the browser's part for them, no more (no renderer, no network). See README.
' Usage: IEHost.exe --register|--unregister <add-on dll>   (as regasm: calls its COM (un)register functions)
'        IEHost.exe <page file>                             (opens the page with the registered modules)
Imports System.Reflection
Imports System.Runtime.InteropServices

Public Module Program

    <STAThread>
    Public Sub Main(ByVal args As String())
        If args.Length = 2 AndAlso (args(0) = "--register" OrElse args(0) = "--unregister") Then
            CallRegistrationFunctions(Assembly.LoadFrom(args(1)), args(0) = "--register")
            Return
        End If
        Application.EnableVisualStyles()
        Dim browser As New BrowserForm(If(args.Length > 0, args(0), IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "sample.html")))
        AddHandler browser.Shown, Sub() browser.Start()
        Application.Run(browser)
    End Sub

    ''' <summary>Like regasm: each public type's ComRegisterFunction (or ComUnregisterFunction) gets the type.</summary>
    Public Sub CallRegistrationFunctions(ByVal addOn As Assembly, ByVal register As Boolean)
        Dim attribute As Type = If(register, GetType(ComRegisterFunctionAttribute), GetType(ComUnregisterFunctionAttribute))
        For Each t As Type In addOn.GetExportedTypes()
            For Each m As MethodInfo In t.GetMethods(BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static Or BindingFlags.DeclaredOnly)
                If m.IsDefined(attribute, False) Then m.Invoke(Nothing, New Object() {t})
            Next
        Next
    End Sub
End Module
