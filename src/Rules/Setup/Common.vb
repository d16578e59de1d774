' Exposes a module-level SubLibrary of the imported Library type. Nothing in this module assigns
' it, so it stays Nothing until other code sets it.
Imports DataPLAN_SDK.Rules


Namespace Rules.Setup
    Public Module Common
        '********************************************************************************
        'COSTANTI
        '********************************************************************************

        '********************************************************************************
        'Variabili di modulo
        '********************************************************************************
        Public SubLibrary As Library
        '********************************************************************************
        'Funzioni Generiche
        '********************************************************************************
    End Module
End Namespace
