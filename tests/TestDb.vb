Imports System.IO
Imports System.Windows.Forms

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Recreates DB/LABORATOR.GDB beside the tests from the schema that ships with the program, so
''' each test class starts on a fresh database.
''' </summary>
Public Module TestDb
    Public Sub Fresh()
        Dim gdb As String = Application.StartupPath & "/DB/LABORATOR.GDB"
        Dim sql As String = Path.GetFullPath(Path.Combine(Application.StartupPath, "../../../../src/DB/LABORATOR.sql"))
        File.Delete(gdb)
        Isql("", "create database '" & gdb & "' user 'SYSDBA' password 'x' default character set UTF8;")
        Isql("-user SYSDBA -i """ & sql & """ """ & gdb & """", "")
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
