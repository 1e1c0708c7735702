<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Recreates DB/LABORATOR.GDB beside the tests from the schema that ships with the program, so
''' each test class starts on a fresh database. It also gives the test the culture that the
''' program's Startup sets (cs-CZ with "NaN" as its NaN symbol), so an empty field fails as it
''' does in the program.
''' </summary>
Public Module TestDb
    Public Sub Fresh()
        Dim culture As Globalization.CultureInfo = CType(Globalization.CultureInfo.CurrentCulture.Clone(), Globalization.CultureInfo)
        culture.NumberFormat.NaNSymbol = "NaN"
        Threading.Thread.CurrentThread.CurrentCulture = culture
        Dim gdb As String = Application.StartupPath & "/DB/LABORATOR.GDB"
        Dim sql As String = Path.GetFullPath(Path.Combine(Application.StartupPath, "../../../../src/DB/LABORATOR.sql"))
        File.Delete(gdb)
        Isql("", "create database '" & gdb & "' user 'SYSDBA' password 'x' default character set UTF8;")
        Isql("-user SYSDBA -i """ & sql & """ """ & gdb & """", "")
    End Sub

    ''' <summary>
    ''' A form whose constructor has not run (so no X display is needed), for calling the handlers
    ''' that use no controls, as the program's buttons and menus call them.
    ''' </summary>
    Public Function Bare(Of T)() As T
        Dim o As Object = System.Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(T))
        GC.SuppressFinalize(o)
        Return o
    End Function

    ''' <summary>Runs one SQL statement on the test database, for rows the program cannot write.</summary>
    Public Sub Sql(ByVal statement As String)
        Isql("-user SYSDBA """ & Application.StartupPath & "/DB/LABORATOR.GDB""", statement & " commit;")
    End Sub

    Public Sub Click(ByVal form As Object, ByVal handler As String)
        form.GetType().GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .Invoke(form, {Nothing, EventArgs.Empty})
    End Sub

    Private Sub Isql(ByVal args As String, ByVal input As String)
        Dim p As New Process()
        p.StartInfo = New ProcessStartInfo("isql-fb", "-q " & args)
        p.StartInfo.UseShellExecute = False
        p.StartInfo.RedirectStandardInput = True
        p.Start()
        p.StandardInput.WriteLine(input)
        p.StandardInput.Close()
        p.WaitForExit()
        If p.ExitCode <> 0 Then Throw New Exception("isql-fb failed: " & args)
    End Sub
End Module
