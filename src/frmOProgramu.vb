Imports Microsoft.Win32
''' <summary>
''' This form shows version and licence information. On load it fills the version fields from the
''' executing assembly and the runtime, then shows licence text based on the shared registration
''' globals. When a licence file is imported, the form scans it for the line holding AplikaceCode
''' and writes that line's value into the per-user registry key. It then reruns CheckRegistering so
''' the globals are refreshed before ReloadInfo redraws the text.
''' </summary>
Public Class frmOProgramu


    Private Sub frmOProgramu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strVersion As String

        strVersion = System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString
        txtVersion.Text = strVersion

        txtFramework.Text = Environment.Version.ToString

        ReloadInfo()
    End Sub

    Private Sub btnRegistFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegistFile.Click
        Dim keyRegisters As Microsoft.Win32.RegistryKey

        'OFD properies
        OpenFileDialog1.Filter = "registr file(*.reg;*.txt)|*.reg;*.txt|All files (*.*)|*.*"
        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.FileName = ""

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If OpenFileDialog1.CheckFileExists Then

                keyRegisters = Registry.LocalMachine.OpenSubKey("SOFTWARE", True)

                'Načtení souboru řádek po řádku do mémory
                Dim fajl As System.IO.StreamReader
                fajl = New System.IO.StreamReader(OpenFileDialog1.FileName)
                'z obsahu hledám konkrétní záznam

                'najít řádek, který obsahuje řetězec ..Aplikace"
                ' načíst následující řádek a hledat heslo a hodnotu

                Dim serialRow As String
                serialRow = fajl.ReadLine

                ' Reads line by line until one contains AplikaceCode; at end of file serialRow
                ' becomes Nothing, which skips the registry write below.
                While serialRow IsNot Nothing AndAlso Not serialRow.Contains("AplikaceCode")
                    serialRow = fajl.ReadLine

                End While
                fajl.Close()
                If serialRow IsNot Nothing Then
                    ' tady by ted měla být hodnota
                    keyRegisters = Registry.CurrentUser.OpenSubKey("Software\" & AplikaceRegName, True)
                    ' Strips the .reg-style prefix "AplikaceCode"=" and every remaining double
                    ' quote, so a line "AplikaceCode"="abc" stores abc.
                    keyRegisters.SetValue("AplikaceCode", serialRow.Replace("""AplikaceCode""=""", "").Replace("""", ""))
                    keyRegisters.Close()
                    ' CheckRegistering decodes the new value into Registered and
                    ' RegisteredCompany; it must run before ReloadInfo, which only reads those
                    ' globals.
                    CheckRegistering()
                    ReloadInfo()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Public so it can be rerun after importing a licence; the Profi or Lite text depends only on
    ''' the Registered global.
    ''' </summary>
    Public Sub ReloadInfo()
        'RegisteredCompany
        If Registered = True Then
            txtOLicenci.Text = "Máte licenci registrovanou na firmu : " & RegisteredCompany
            txtProgramName.Text = (System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & " - Profi version")

        Else
            txtOLicenci.Text = "Máte neregistrovanou odlehčenou verzi programu. "
            txtProgramName.Text = (System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & " - Lite version")

        End If

    End Sub
End Class
