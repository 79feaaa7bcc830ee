' Holds a single DAO database engine, created once by the module's field initializer and reachable
' from anywhere in the assembly.
Option Strict Off
Option Explicit On

Imports System.Reflection
Imports VB = Microsoft.VisualBasic
Imports MTM = GARTENIX.Common.GARTENIXConvert
Imports MDT = GARTENIX.Common.GARTENIXDate
Imports TJA = JalviTor.Common.Tekiyo.clsTekiyoJVAdjust
Module UpgradeSupport
    '''<summary>
    '''DBEngine オブジェクトはデータベースへの参照を作成します
    '''</summary>
	Friend DAODBEngine_definst As DAO.DBEngine = New DAO.DBEngineClass()
End Module
