' Shared default Excel Global and DAO DBEngine instances, created when the module initializes.
Option Strict Off
Option Explicit On

Module UpgradeSupport
    Friend ExcelGlobal_definst As Microsoft.Office.Interop.Excel.Global = New Microsoft.Office.Interop.Excel.GlobalClass
    Friend DAODBEngine_definst As dao.DBEngine = New dao.DBEngineClass
End Module
