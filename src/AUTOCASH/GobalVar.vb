' Declares shared program state and code tables. These include a structure of company,
' registration and feature-switch fields held in the single module variable ugSystem, one ADODB
' connection, and session strings for database name, paths, date and user. The rest are numeric
' codes for tasks, actions, keys, card states, access levels and reports. Module fields live for
' the whole run and any code in the project can read or change them, but none are set here:
' strings start as Nothing, Booleans as False, and the connection as Nothing until assigned.
Option Explicit On

Imports ADODB

Public Enum EntryStatus
    ENTRY = 0
    [EXIT] = 1
    PROCESS = 2
End Enum

Module GobalVar
    ''' <summary>
    ''' This is a value type: copying ugSystem into a local copies the fields, so changes must be
    ''' made on ugSystem itself to be seen elsewhere.
    ''' </summary>
    Public Structure udt_SystemPara
        Dim sCompanyName As String
        Dim sRegKey As String
        Dim bRegistered As Boolean
        Dim bPayFunc As Boolean
        Dim bDHBFunc As Boolean
        Dim bCGUFunc As Boolean
        Dim bUserFunc As Boolean
        Dim bReportFunc As Boolean
        Dim bMCQFunc As Boolean
        Dim bLogin As Boolean
        Dim bZENRELIXFunc As Boolean
    End Structure

    Public Const TD_PASSWORD As String = "TD_PASSWORD_PLACEHOLDER"

    Public ugSystem As udt_SystemPara
    Public dcn_MPFCard As Connection
    Public sg_DBName As String
    Public sg_CurDate As String
    Public sg_CurUser As String
    Public sg_CurDBPath As String
    Public sg_CurBkPath As String
    Public bg_Demo As Boolean

    Public Const TASK_NONE As Short = 0
    Public Const TASK_NEW As Short = 1
    Public Const TASK_EDIT As Short = 2
    Public Const TASK_DELETE As Short = 3
    Public Const TASK_INQUIRE As Short = 4
    ''' <summary>
    ''' Task codes are spaced by group: 1-4 for record tasks, 11-16 for imports, 21-24 for
    ''' generation, and 31 on its own.
    ''' </summary>
    Public Const TASK_IMPORT_TXT As Short = 11
    Public Const TASK_IMPORT_PAY As Short = 12
    Public Const TASK_IMPORT_DHB As Short = 13
    Public Const TASK_IMPORT_BATCH As Short = 14
    Public Const TASK_IMPORT_CGU_DD As Short = 15
    Public Const TASK_IMPORT_CGU As Short = 16
    Public Const TASK_GEN_PAY As Short = 21
    Public Const TASK_GEN_DHB As Short = 22
    Public Const TASK_GEN_CGU As Short = 23
    Public Const TASK_GEN_MCQ As Short = 24
    Public Const TASK_ENCRYPT As Short = 31

    Public Const ACTION_NONE As Short = 0
    Public Const ACTION_ADD As Short = 1
    Public Const ACTION_EDIT As Short = 2
    Public Const ACTION_DELETE As Short = 3
    Public Const ACTION_INQUIRE As Short = 4
    Public Const ACTION_DUPLICATE As Short = 5
    Public Const ACTION_DEL_AMT As Short = 6

    Public Const MASK_DATE As String = "####/##/##"
    ''' <summary>
    ''' Used as a numeric format, this pads to eight digits, so 123 becomes '00000123'.
    ''' </summary>
    Public Const FORMAT_MEMNO As String = "00000000"

    Public Const KEY_COMPANY As Short = 1
    Public Const KEY_MEMBER As Short = 2
    Public Const KEY_BACKUP As Short = 3

    Public Const CARD_NEW As Short = 1
    Public Const CARD_REISSUE As Short = 2
    Public Const CARD_GENERATED As Short = 3

    Public Const ACCESS_ALL As Short = 1
    Public Const ACCESS_DENY As Short = 2
    Public Const ACCESS_ADMIN As Short = 3
    Public Const ACCESS_USER As Short = 4

    Public Const RPT_GENCARD_JOURNAL As Short = 0
    Public Const RPT_GENCARD_SUMMARY As Short = 1
    Public Const RPT_CROSS_SALE_STATISTICS As Short = 2
    Public Const RPT_CROSS_SALE_LIST As Short = 3
    Public Const RPT_COMPANY_FULL_LIST As Short = 4
    Public Const RPT_MEMBER_FULL_LIST As Short = 5

End Module
