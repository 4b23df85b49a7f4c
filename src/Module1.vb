''' <summary>
''' File helpers that trap any error and return 0 or an empty string instead of raising. FileEx is
''' the only one Form1 calls.
''' </summary>
Module Module1
    Public pubSoubor As String

    Function FileEx(Soubor As String) As Integer
        On Error GoTo Chyba
        ' GetAttr raises on a missing path, which jumps to Chyba.
        GetAttr(Soubor)
        FileEx = 1
        Exit Function
Chyba:
        FileEx = 0
    End Function

    Function KratkaCesta(Soubor As String) As String
        On Error GoTo Chyba
        ' GetBaseName gives the name without folder or extension.
        KratkaCesta = CreateObject("Scripting.FileSystemObject", "").GetBaseName(Soubor)
        Exit Function
Chyba:
        KratkaCesta = ""
    End Function

    'Ziskani pripony souboru
    Function Pripona(Soubor As String) As String
        On Error GoTo Chyba
        Pripona = CreateObject("Scripting.FileSystemObject", "").GetExtensionName(Soubor)
        Exit Function
Chyba:
        Pripona = ""
    End Function

    'Funkce vraci nazev nadrazene slozky
    '- pro root (X:\) vraci ""
    Function nadrazenaSlozka(Soubor As String) As String
        On Error GoTo Chyba
        ' The last character is dropped first, so "C:\Data\Sub\" yields "C:\Data".
        nadrazenaSlozka = CreateObject("Scripting.FileSystemObject", "").GetParentFolderName(Left(Soubor, Len(Soubor) - 1))

        Exit Function
Chyba:
        nadrazenaSlozka = ""
    End Function

End Module
