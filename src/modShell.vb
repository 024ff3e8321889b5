Option Explicit

Module modShell

'*******************************************************
' Name:        modShell
'
' Purpose:     Special folder constant values and routines.
'              Based on MSDN Knowledge Base Article Q179498
'              ACC: Foldername Passed to API Needs to be
'              Fully Qualified.
'*******************************************************

Private Declare Function SHGetFolderPath Lib "shfolder" _
   Alias "SHGetFolderPathA" _
   (ByVal hwndOwner As Integer, _
    ByVal nFolder As Integer, _
    ByVal hToken As Integer, _
    ByVal dwFlags As Integer, _
    ByVal pszPath As String) As Integer
'=------------------------------------------------------------=
'   Private Constants and UDTs.
'=------------------------------------------------------------=
Private Const S_OK As Short = 0
Private Const S_FALSE As Short = 1
Private Const E_INVALIDARG As Integer = &H80070057

Private Const CSIDL_FLAG_CREATE As Integer = &H8000 ' combine with CSIDL value to force folder creation in SHGetFolderPath()

''' <summary>
''' Passing 0 asks for the folder's current location for this user.
''' </summary>
Private Const SHGFP_TYPE_CURRENT As Short = 0     ' current value for user, verify it exists
Private Const SHGFP_TYPE_DEFAULT As Short = 1     ' default value, may or may not exist

''' <summary>
''' Buffer length in characters, including the terminating null.
''' </summary>
Private Const MAX_PATH As Short = 260

'=------------------------------------------------------------=
'   Public Constants
'=------------------------------------------------------------=
Public Const CSIDL_PERSONAL As Short = &H5        ' My Documents
Public Const CSIDL_APPDATA As Integer = &H1A        ' <user name>\Application Data
Public Const CSIDL_COMMON_APPDATA As Integer = &H23 ' All Users\Application Data
Public Const CSIDL_PROGRAM_FILES As Integer = &H26  ' C:\Program Files


''' <summary>
''' Returns True only when the API answers S_OK; nothing is created and the path is discarded.
''' </summary>
Public Function IsFolderPath(ByRef lCSIDL As Integer) As Boolean
    '*******************************************************
    ' Name:        IsFolderPath
    '
    ' Purpose:     Retrieve the paths to the special folder as
    '              represented by the CSIDL. Use this to Verify
    '              that the CSIDL is valid for this version of
    '              the operating system.
    ' Inputs:
    ' Outputs:     Returns True if the special folder exists.
    '*******************************************************

    '**---------------------------------------------------------------
    '** Local variables
    '**---------------------------------------------------------------
    Dim retval As Integer

    '**obligatory initialization to satisfy Win32 string handling rules
    Dim sPath As String
    ' The ANSI call writes the path into this string, so it must already hold MAX_PATH characters;
    ' the path ends at the first null.
    sPath = New String(Chr(0), MAX_PATH)

    '**---------------------------------------------------------------
    '** Check whether special folder exists
    '**---------------------------------------------------------------
    retval = SHGetFolderPath(0, lCSIDL, 0, SHGFP_TYPE_CURRENT, sPath)
    ' Default to False so S_FALSE and every error code return False.
    IsFolderPath = False

    Select Case retval

        Case S_OK
            '** special folder exists
            IsFolderPath = True

        Case S_FALSE
            '** special folder does not exist

        Case Else
            ' Any other result, such as E_INVALIDARG for a CSIDL this system does not know, shows
            ' a message and returns False.
            MsgBox("Error code: " & retval.ToString() & " returned for CSIDL value: " & lCSIDL.ToString(), vbOKOnly, "Failure in modShell:IsFolderPath")

    End Select

End Function

Public Function CreateFolderPath(ByRef lCSIDL As Integer) As Boolean
    '*******************************************************
    ' Name:        CreateFolderPath
    '
    ' Purpose:     Creates a PATH for the specified CSIDL.
    '
    ' Inputs:      Special Folder LCID
    ' Outputs:     TRUE if the specified special folder exists
    '              either before or after creating the new
    '              special folder path.
    '*******************************************************
    '**---------------------------------------------------------------
    '** Local variables
    '**---------------------------------------------------------------
    Dim retval As Integer

    '**obligatory initialization to satisfy Win32 string handling rules
    Dim sPath As String
    sPath = New String(Chr(0), MAX_PATH)
    ' Setting the create flag asks the shell to make the folder if it is missing, e.g. &H1A Or
    ' &H8000 gives &H801A.
    retval = SHGetFolderPath(0, lCSIDL Or CSIDL_FLAG_CREATE, 0, SHGFP_TYPE_CURRENT, sPath)

    Select Case retval

        Case S_OK
            CreateFolderPath = True

        Case Else
            ' S_FALSE counts as a failure here too and also shows the message.
            CreateFolderPath = False
            MsgBox("Error code: " & retval.ToString() & " returned for CSIDL value: " & lCSIDL.ToString(), vbOKOnly, "Failure in modShell:CreateFolderPath")

    End Select


End Function

Public Function GetFolderPath(ByRef lCSIDL As Integer, ByRef sFolderPath As String) As Boolean
    '*******************************************************
    ' Name:        GetFolderPath
    '
    ' Purpose:     Retrieve the paths to the special folder as
    '              represented by the CSIDL.
    ' Inputs:
    ' Outputs:     Returns with the path in sFolderPath if it
    '              exists.  Leaves sFolderPath unchanged if
    '              the path does not exist.
    '*******************************************************

    '**---------------------------------------------------------------
    '** Local variables
    '**---------------------------------------------------------------
    Dim retval As Integer

    '**obligatory initialization to satisfy Win32 string handling rules
    Dim sPath As String
    sPath = New String(Chr(0), MAX_PATH)

    '**---------------------------------------------------------------
    '** Check whether special folder exists
    '**---------------------------------------------------------------
    retval = SHGetFolderPath(0, lCSIDL, 0, SHGFP_TYPE_CURRENT, sPath)
    GetFolderPath = False

    Select Case retval

        Case S_OK
            '** special folder exists
            sFolderPath = Left(sPath, InStr(1, sPath, Chr(0), CompareMethod.Binary) - 1)
            ' sFolderPath is assigned only on S_OK, so otherwise the caller's value is kept.
            GetFolderPath = True

        Case S_FALSE
            '** special folder does not exist

        Case Else
            MsgBox("Error code: " & retval.ToString() & " returned for CSIDL value: " & lCSIDL.ToString(), vbOKOnly, "Failure in modShell:GetFolderPath")

    End Select

End Function

End Module
