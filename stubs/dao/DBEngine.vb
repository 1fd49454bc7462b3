' Stands in for the DBEngine of DAO (the Jet database engine's COM library), which is not to be had
' here. The program only creates one default instance (UpgradeSupport.vb) and calls nothing on it.
Option Strict Off
Option Explicit On

Namespace dao

    Public Interface DBEngine
    End Interface

    Public Class DBEngineClass
        Implements DBEngine
    End Class

End Namespace
