' Stand-in for the Windows scripting runtime's Scripting.FileSystemObject, which this machine
' lacks: the members that Module1 calls, on Windows paths (\, drive letters) and on / paths.
<System.Runtime.InteropServices.ProgId("Scripting.FileSystemObject")>
Public Class FileSystemObject
    Private Shared ReadOnly Oddelovace() As Char = {"\"c, "/"c}

    Public Function GetBaseName(Cesta As String) As String
        Dim jmeno As String = Nazev(Cesta)
        Dim tecka As Integer = jmeno.LastIndexOf("."c)
        Return If(tecka < 0, jmeno, jmeno.Substring(0, tecka))
    End Function

    Public Function GetExtensionName(Cesta As String) As String
        Dim jmeno As String = Nazev(Cesta)
        Dim tecka As Integer = jmeno.LastIndexOf("."c)
        Return If(tecka < 0, "", jmeno.Substring(tecka + 1))
    End Function

    ' The root keeps its separator ("C:\", "/"); a path without a folder has no parent.
    Public Function GetParentFolderName(Cesta As String) As String
        Cesta = Cesta.TrimEnd(Oddelovace)
        Dim i As Integer = Cesta.LastIndexOfAny(Oddelovace)
        If i < 0 Then Return ""
        Dim rodic As String = Cesta.Substring(0, i).TrimEnd(Oddelovace)
        Return If(rodic = "" OrElse rodic.EndsWith(":"), Cesta.Substring(0, i + 1), rodic)
    End Function

    Private Function Nazev(Cesta As String) As String
        Cesta = Cesta.TrimEnd(Oddelovace)
        Return Cesta.Substring(Cesta.LastIndexOfAny(Oddelovace) + 1)
    End Function
End Class
