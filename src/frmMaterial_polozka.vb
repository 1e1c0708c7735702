Public Class frmMaterial_polozka
    Enum Rezimy
        Novy = 1
        Edit = 2
        View = 3
        Delete = 4
    End Enum

    ''' <summary>
    ''' Nothing makes this 0, which matches none of the Rezimy values.
    ''' </summary>
    Public Rezim As Rezimy = Nothing

    Public oMaterial As Material


    Private Sub frmMaterial_polozka_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
