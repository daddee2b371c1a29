' Stand-in for the licence server, which cannot be reached here: it always refuses.
' No key, start option, setting, file or date makes it accept; the program stays the free version.
Module LizenzServer

    Public Function Pruefe_Schluessel(ByVal Schluessel As String) As Boolean
        '–––––––––––––––––––––––––––––––––––––––––––––
        ' Beschreibung: Platzhalter für die Prüfung des Freischaltschlüssels; lehnt immer ab
        '  Programm: Haushaltsbuch 4.0 NetBook
        '–––––––––––––––––––––––––––––––––––––––––––––
        Return False
    End Function

End Module
