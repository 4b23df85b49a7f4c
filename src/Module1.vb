Module Module1
    Public pubSoubor As String

    ''' <summary>
    ''' Returns 1 when GetAttr can read the path, folders included, and 0 on any error.
    ''' </summary>
    Function FileEx(Soubor As String) As Integer
        On Error GoTo L0
        GetAttr(Soubor)
        FileEx = 1
        Exit Function
L0:
        FileEx = 0
    End Function

    Function KratkaCesta(Soubor As String) As String
        On Error GoTo L0
        KratkaCesta = CreateObject("Scripting.FileSystemObject", "").GetBaseName(Soubor)
        Exit Function
L0:
        KratkaCesta = ""
    End Function

    'Ziskani pripony souboru
    Function Pripona(Soubor As String) As String
        On Error GoTo L0
        Pripona = CreateObject("Scripting.FileSystemObject", "").GetExtensionName(Soubor)
        Exit Function
L0:
        Pripona = ""
    End Function

    'Funkce vraci nazev nadrazene slozky
    '- pro root (X:\) vraci ""
    Function nadrazenaSlozka(Soubor As String) As String
        On Error GoTo L0
        ' Dropping the last character first makes "C:\a\b\" give "C:\a", the same result as
        ' "C:\a\b.txt".
        nadrazenaSlozka = CreateObject("Scripting.FileSystemObject", "").GetParentFolderName(Left(Soubor, Len(Soubor) - 1))

        Exit Function
L0:
        nadrazenaSlozka = ""
    End Function

End Module
