Option Explicit On
Option Strict On

Imports Microsoft.Win32

''' <summary>
''' This module holds the licence state shared by the application. It builds that state from an
''' encoded string stored under a per-user registry key whose name includes the assembly major
''' version. When the key is absent, CheckRegistering writes a one-month trial code. It then decodes
''' the stored code into the expiry date, the registered flag and the company name, and ends the
''' program if the embedded check characters do not match.
''' </summary>
Module mdlGlobal

    Public Registered As Boolean
    Public RegisteredCompany As String
    ''' <summary>
    ''' Appending the major version, for example 3 gives LaboratorFakturace3, gives each major
    ''' version its own registry key.
    ''' </summary>
    Public AplikaceRegName As String = ("LaboratorFakturace" & Reflection.Assembly.GetExecutingAssembly.GetName.Version.Major.ToString)
    Public RegisterExpiration As Date
    Public PokusHack As Boolean

    Public Sub CheckRegistering()
        Dim keyRegisters As Microsoft.Win32.RegistryKey
        Dim serialRow As String
        Dim iRow As Integer

        'kontrola zda jsou uloženy informace o aplikaci v registry
        keyRegisters = Registry.CurrentUser.OpenSubKey("Software\" & AplikaceRegName, True)

        If keyRegisters Is Nothing Then
            ' Pokud ne tak zalozka noveho prostředí v registrech a vloží zdejší klíče

            keyRegisters = Registry.CurrentUser.OpenSubKey("SOFTWARE", True)
            keyRegisters.CreateSubKey(AplikaceRegName)


            'Iniciace Vyzkušebního použití

            serialRow = Format(DateAdd("m", 1, Now), "yyMMdd") & "0" & LSet("Unregistered", 20)
            ' The plain layout is 30 characters: yyMMdd expiry one month ahead at indexes 0–5,
            ' flag 0 at index 6, Unregistered padded to 20 at indexes 7–26, then copies of indexes
            ' 3, 12 and 7 as check characters at 27–29.
            serialRow = serialRow & serialRow.Substring(3, 1) & serialRow.Substring(12, 1) & serialRow.Substring(7, 1)

            ' Encoding raises each of the 30 characters by one code point, then reverses the
            ' string; decoding below undoes these steps in the opposite order.
            For iRow = 0 To 29
                serialRow = serialRow.Substring(0, iRow) & Chr(Asc(serialRow.Substring(iRow, 1)) + 1) & serialRow.Substring(iRow + 1)
            Next
            serialRow = StrReverse(serialRow)

            'zápis technického kódu do registru
            keyRegisters = Registry.CurrentUser.OpenSubKey("Software\" & AplikaceRegName, True)
            keyRegisters.SetValue("AplikaceCode", serialRow)
        End If
        'nacteni dat o registraci aplikace
        keyRegisters = Registry.CurrentUser.OpenSubKey("Software\" & AplikaceRegName, True)
        serialRow = CType(keyRegisters.GetValue("AplikaceCode"), String)

        'decriptovani dat a vlozeni do promennych
        serialRow = StrReverse(serialRow)

        For iRow = 0 To 29
            serialRow = serialRow.Substring(0, iRow) & Chr(Asc(serialRow.Substring(iRow, 1)) - 1) & serialRow.Substring(iRow + 1)
        Next

        ' Rearranges the yyMMdd prefix into dd.MM.yy for CDate, whose parsing follows the current
        ' culture.
        RegisterExpiration = CDate(serialRow.Substring(4, 2) & "." & serialRow.Substring(2, 2) & "." & serialRow.Substring(0, 2))
        Registered = (serialRow.Substring(6, 1) = "1")
        RegisteredCompany = serialRow.Substring(7, 20)

        ' Recomputes the three check characters from the decoded data; any mismatch with indexes
        ' 27–29 sets PokusHack.
        PokusHack = (serialRow.Substring(3, 1) & serialRow.Substring(12, 1) & serialRow.Substring(7, 1) <> serialRow.Substring(27, 3))

        If PokusHack Then
            MsgBox("Pokus o neautorizovanou změnu licenčního klíče !!!")
            End
        End If

    End Sub

End Module
