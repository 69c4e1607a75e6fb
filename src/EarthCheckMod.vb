' Keeps the program's settings and the server, user, password, name, port and APOP values of five
' mail accounts in public module fields that any part of the program can read or set. Windows
' profile (INI) functions and functions of the bsmtp library are bound with Declare. GetIni and
' PutIni wrap the profile calls to read or write one string value by section and key.
Imports System.Runtime.InteropServices
Module EarthCheckMod
    Public GlobalSize As Integer
    Public GlobalTimer As Integer
    Public GlobalChkTimer As Integer
    Public GlobalTitle As String
    Public GlobalTimeOut As String
    Public GlobalSize2 As Integer

    Public GetMailCnt1 As Integer
    Public GetMailCnt2 As Integer
    Public GetMailCnt3 As Integer
    Public GetMailCnt4 As Integer
    Public GetMailCnt5 As Integer
    Public GetNewMail As Boolean
    Public GlobalFirstCheck As String
    Public GlobalBeep As String
    Public GlobalAudio As String
    Public GlobalUnDisp As String
    Public GlobalUnDispTimer As String
    Public GlobalNewMailCnt As Long

    ''' <summary>
    ''' Each account is six string fields sharing one suffix number, 1 to 5; the port and APOP
    ''' values are kept as strings too.
    ''' </summary>
    Public GlobalAcountSrv1 As String
    Public GlobalAcountUser1 As String
    Public GlobalAcountPass1 As String
    Public GlobalAcountName1 As String
    Public GlobalAcountPort1 As String
    Public GlobalAcountApop1 As String
 
    Public GlobalAcountSrv2 As String
    Public GlobalAcountUser2 As String
    Public GlobalAcountPass2 As String
    Public GlobalAcountName2 As String
    Public GlobalAcountPort2 As String
    Public GlobalAcountApop2 As String

    Public GlobalAcountSrv3 As String
    Public GlobalAcountUser3 As String
    Public GlobalAcountPass3 As String
    Public GlobalAcountName3 As String
    Public GlobalAcountPort3 As String
    Public GlobalAcountApop3 As String

    Public GlobalAcountSrv4 As String
    Public GlobalAcountUser4 As String
    Public GlobalAcountPass4 As String
    Public GlobalAcountName4 As String
    Public GlobalAcountPort4 As String
    Public GlobalAcountApop4 As String

    Public GlobalAcountSrv5 As String
    Public GlobalAcountUser5 As String
    Public GlobalAcountPass5 As String
    Public GlobalAcountName5 As String
    Public GlobalAcountPort5 As String
    Public GlobalAcountApop5 As String

    '  ファイルの読込み：GetPrivateProfileString
    Declare Function WritePrivateProfileString _
        Lib "KERNEL32.DLL" _
        Alias "WritePrivateProfileStringA" (ByVal lpAppName As String, ByVal lpKeyName As String, _
                                                ByVal lpString As String, ByVal lpFileName As String) As Integer
    ''' <summary>
    ''' The A alias binds the ANSI entry point, so String arguments go over as ANSI text;
    ''' lpReturnedString must already hold nSize characters for the function to fill.
    ''' </summary>
    Declare Function GetPrivateProfileString _
        Lib "KERNEL32.DLL" _
        Alias "GetPrivateProfileStringA" (ByVal lpAppName As String, ByVal lpKeyName As String, _
                                    ByVal lpDefault As String, ByVal lpReturnedString As String, _
                                    ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    ''' <summary>
    ''' Entry points of the bsmtp library, all taking their strings ByVal; RcvMail2 adds a callback
    ''' argument declared as Long.
    ''' </summary>
    Declare Function RcvMail Lib "bsmtp" (ByVal szServer As String, ByVal szUser As String, ByVal szPass As String, ByVal szCommand As String, ByVal szDir As String) As Object
    Declare Function RcvMail2 Lib "bsmtp" (ByVal szServer As String, ByVal szUser As String, ByVal szPass As String, ByVal szCommand As String, ByVal szDir As String, ByVal callback As Long) As Object
    Declare Function ReadMail Lib "bsmtp" (ByVal szFilename As String, ByVal szPara As String, ByVal szDir As String) As Object
    Declare Function SortMail Lib "bsmtp" (ByVal szDir As String, ByVal szHeader As String, ByVal opt As Long, ByVal szFilter As String, ByVal delflag As Long) As Object
    Declare Function FlushMail Lib "bsmtp" (ByVal szServer As String, ByVal szDir As String, ByVal szLogfile As String) As Long
    Declare Function GetActiveWindow Lib "user32" () As System.IntPtr

    Public Function GetIni(ByVal ApName As String, ByVal KeyName As String, ByVal Defaults As String, ByVal Filename As String) As String
        Dim sBuf As String
        Dim r As Long

        ' The API fills this buffer in place, so it needs room first; values longer than 254
        ' characters come back cut short, as one slot is kept for the null.
        sBuf = Space(255)
        r = GetPrivateProfileString(ApName, KeyName, Defaults, sBuf, Len(sBuf), Filename)

        ' The API ends the text with Chr(0), so the value is everything before the first null: a
        ' stored abc leaves abc, a null and spaces, InStr gives 4 and Left$ keeps 3 characters.
        GetIni = Left$(sBuf, InStr(sBuf, Chr(0)) - 1)

    End Function

    Public Sub PutIni(ByVal ApName As String, ByVal KeyName As String, ByVal Param As String, ByVal Filename As String)
        Dim r As Long

        r = WritePrivateProfileString(ApName, KeyName, Param, Filename)
 
    End Sub


End Module
