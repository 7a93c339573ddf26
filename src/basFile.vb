' Wraps the late-bound Scripting.FileSystemObject for drive, folder and file checks, timestamps,
' sizes, attributes, copy and delete. Each FSO helper turns any raised error into a False result
' through its own On Error handler. pGetFileInfo chains them in a fixed order: it splits the path,
' requires the drive to be ready and the folder to exist, then reads the modified time and size,
' stopping at the first failure. Each helper creates its own FileSystemObject per call, and no
' module-level state is shared between calls.
Option Explicit
Imports System.IO
Imports Microsoft.VisualBasic.Compatibility

Module basFile

    ''' <summary>
    ''' Resolves the path against the current directory, takes its drive part and reports whether
    ''' that drive is ready; a removable drive with no media, for example, is not. An empty drive
    ''' part, or any error raised along the way, ends the function with its default False.
    ''' </summary>
    Public Function pDriveReadyCheck(ByRef strCopyPath) As Boolean

        Dim objFSO As Object
        Dim objDrive As Object
        Dim strDriveLetter As String
        Dim bolRet As Boolean

        bolRet = False

        On Error GoTo TAG_pDriveReadyCheck_ERROR

        objFSO = CreateObject("Scripting.FileSystemObject")

        strDriveLetter = objFSO.GetDriveName(objFSO.GetAbsolutePathName(strCopyPath))

        If Trim(strDriveLetter) = "" Then
            Exit Function
        End If

        objDrive = objFSO.GetDrive(strDriveLetter)

        If objDrive.IsReady Then
            bolRet = True
        End If

        objFSO = Nothing
        objDrive = Nothing

        Return bolRet

TAG_pDriveReadyCheck_ERROR:
        objFSO = Nothing
        objDrive = Nothing
        Exit Function
    End Function

    ''' <summary>
    ''' Fills the folder, file, date, time and size fields of rusrFileInfo for one path. On success
    ''' it returns True, which becomes -1 when stored in the Integer result, and every failure path
    ''' exits with 0. The folder and file fields are written before the drive, folder and file
    ''' checks run, so a later failure still leaves them set while date, time and size keep whatever
    ''' values they had.
    ''' </summary>
    Public Function pGetFileInfo(ByRef rstrFName As String, ByRef rusrFileInfo As basConst.typFileInfo) As Integer

        Dim stkFInfo As FileInfo

        Dim strDate As Date
        Dim intPos As Short
        Dim strFullPath As String
        Dim strFolder As String
        Dim strFile As String
        Dim strFName As String
        Dim strExt As String

        Dim strUpdateDate As String
        Dim strTime As String
        Dim dblSize As Double

        strUpdateDate = ""

        strFullPath = rstrFName
        strFullPath = Trim(strFullPath)

        If Len(strFullPath) = 0 Then
            Exit Function
        End If

        stkFInfo = New FileInfo(strFullPath)

        ' The folder keeps its trailing separator (\ or /), so "C:\data\a.txt" gives folder "C:\data\"
        ' and file "a.txt", "/data/a.txt" gives "/data/" and "a.txt". A path with no separator exits with 0.
        intPos = InStrRev(Replace(strFullPath, "/", "\"), "\")
        If intPos > 0 Then
            strFolder = Left(strFullPath, intPos)
            strFile = Right(strFullPath, Len(strFullPath) - intPos)
        Else
            strFolder = ""
            strFile = strFullPath
        End If

        If Len(strFolder) = 0 Then
            Exit Function
        End If

        rusrFileInfo.strFolder = strFolder
        rusrFileInfo.strFile = strFile

        ' Splits at the last dot, so "a.tar.gz" gives name "a.tar" and extension "gz", and a name
        ' without a dot keeps an empty extension.
        intPos = InStrRev(strFile, ".")
        If intPos > 0 Then
            strFName = Left(strFile, intPos - 1)
            strExt = Right(strFile, Len(strFile) - intPos)
        Else
            strFName = strFile
            strExt = ""
        End If

        'ドライブのチェック
        If pDriveReadyCheck(strFolder) = False Then
            Exit Function
        End If

        If pFolderExistsCheck(strFolder) = False Then
            Exit Function
        End If

        '更新年月日の取得
        If pFileUpdateDate(strFullPath, strUpdateDate) = False Then
            Exit Function
        End If

        ' The modified time arrives as text converted with the current culture and is parsed back
        ' by CDate under that same culture. VB6.Format reads mm as month and nn as minutes, with
        ' hh on a 24-hour clock, so a time of 2:05:09 PM becomes "140509".
        strDate = CDate(strUpdateDate)
        rusrFileInfo.strDate = VB6.Format(strDate, "yyyymmdd")
        rusrFileInfo.strTime = VB6.Format(strDate, "hhnnss")

        'ファイルサイズの取得
        If pFileSize(strFullPath, dblSize) = False Then
            Exit Function
        End If

        ' The Double size is narrowed implicitly into lngSize.
        rusrFileInfo.lngSize = dblSize

        pGetFileInfo = True

        Exit Function
    End Function

    ''' <summary>
    ''' Returns the file's last-modified time through rstrUpdateDate as text, implicitly converted
    ''' from the Date value. GetFile raises an error for a missing file, which lands in the handler
    ''' and returns False with rstrUpdateDate left as it was.
    ''' </summary>
    Public Function pFileUpdateDate(ByRef rstrCopyPath As String, ByRef rstrUpdateDate As String) As Boolean

        Dim objFSO As Object
        Dim objFile As Object
        Dim strFilePath As String
        Dim bolRet As Boolean

        bolRet = False

        On Error GoTo TAG_pFileUpdateDate_ERROR

        objFSO = CreateObject("Scripting.FileSystemObject")

        strFilePath = objFSO.GetAbsolutePathName(rstrCopyPath)

        If Trim(strFilePath) = "" Then
            Exit Function
        End If

        objFile = objFSO.GetFile(strFilePath)

        If IsDBNull(objFile) = False Then
            rstrUpdateDate = objFile.DateLastModified
            bolRet = True
        End If

        objFSO = Nothing
        objFile = Nothing

        Return bolRet

TAG_pFileUpdateDate_ERROR:
        objFSO = Nothing
        objFile = Nothing
        Exit Function
    End Function

    ''' <summary>
    ''' Follows the same pattern as pFileUpdateDate but hands back the byte count as a Double, and a
    ''' missing file or any error returns False with rdblSize unchanged.
    ''' </summary>
    Public Function pFileSize(ByRef rstrCopyPath As String, ByRef rdblSize As Double) As Boolean

        Dim objFSO As Object
        Dim objFile As Object
        Dim strFilePath As String
        Dim bolRet As Boolean

        bolRet = False

        On Error GoTo TAG_pFileSize_ERROR

        objFSO = CreateObject("Scripting.FileSystemObject")

        strFilePath = objFSO.GetAbsolutePathName(rstrCopyPath)

        If Trim(strFilePath) = "" Then
            Exit Function
        End If

        objFile = objFSO.GetFile(strFilePath)

        If IsDBNull(objFile) = False Then
            rdblSize = objFile.Size
            bolRet = True
        End If

        objFSO = Nothing
        objFile = Nothing

        Return bolRet

TAG_pFileSize_ERROR:
        objFSO = Nothing
        objFile = Nothing
        Exit Function
    End Function

    ''' <summary>
    ''' FolderExists answers False for a missing folder instead of raising, so the handler only
    ''' covers failures such as creating the object.
    ''' </summary>
    Public Function pFolderExistsCheck(ByRef strCopyPath) As Boolean

        Dim objFSO As Object
        Dim bolRet As Boolean

        bolRet = False

        On Error GoTo TAG_pFolderExistsCheck_ERROR

        objFSO = CreateObject("Scripting.FileSystemObject")

        bolRet = objFSO.FolderExists(strCopyPath)

        objFSO = Nothing

        Return bolRet

TAG_pFolderExistsCheck_ERROR:
        objFSO = Nothing
        Exit Function
    End Function

    ''' <summary>
    ''' FileExists gives False for a path that names a folder, so this check cannot stand in for
    ''' pFolderExistsCheck.
    ''' </summary>
    Public Function pFileExistsCheck(ByRef strCopyPath) As Boolean

        Dim objFSO As Object
        Dim bolRet As Boolean

        bolRet = False

        On Error GoTo TAG_pFileExistsCheck_ERROR

        objFSO = CreateObject("Scripting.FileSystemObject")

        bolRet = objFSO.FileExists(strCopyPath)

        objFSO = Nothing

        Return bolRet

TAG_pFileExistsCheck_ERROR:
        objFSO = Nothing
        Exit Function
    End Function


    ''' <summary>
    ''' bitAtt is cleared before the error handler is armed, so a missing folder or any error
    ''' returns False with bitAtt left at 0. On success it holds the FSO attribute mask, which
    ''' includes the directory bit 16.
    ''' </summary>
    Public Function pGetFolderAttributes(ByRef strCopyPath, ByRef bitAtt) As Boolean

        Dim objFSO As Object
        Dim objFolder As Object
        Dim bolRet As Boolean

        bitAtt = 0
        bolRet = False

        On Error GoTo TAG_pGetFolderAttributes_ERROR

        objFSO = CreateObject("Scripting.FileSystemObject")

        objFolder = objFSO.GetFolder(objFSO.GetAbsolutePathName(strCopyPath))

        If IsDBNull(objFolder) = False Then
            bitAtt = objFolder.Attributes         '現在の属性を取得する
            bolRet = True
        End If

        objFSO = Nothing
        objFolder = Nothing

        Return bolRet

TAG_pGetFolderAttributes_ERROR:
        objFSO = Nothing
        objFolder = Nothing
        Exit Function

    End Function

    ''' <summary>
    ''' File counterpart of pGetFolderAttributes, with the same result of 0 and False on failure.
    ''' </summary>
    Public Function pGetFileAttributes(ByRef strCopyPath, ByRef bitAtt) As Boolean

        Dim objFSO As Object
        Dim objFile As Object
        Dim bolRet As Boolean

        bitAtt = 0
        bolRet = False

        On Error GoTo TAG_pGetFileAttributes_ERROR

        objFSO = CreateObject("Scripting.FileSystemObject")

        objFile = objFSO.GetFile(objFSO.GetAbsolutePathName(strCopyPath))

        If IsDBNull(objFile) = False Then
            bitAtt = objFile.Attributes         '現在の属性を取得する
            bolRet = True
        End If

        objFile = Nothing
        objFSO = Nothing

        Return bolRet

TAG_pGetFileAttributes_ERROR:
        objFile = Nothing
        objFSO = Nothing
        Exit Function
    End Function

    ''' <summary>
    ''' Returns True only when CopyFile raises no error, and any failure jumps to the handler and
    ''' returns False. CopyFile's default overwrite setting replaces an existing target file.
    ''' </summary>
    Public Function pFileCopy(ByRef strFilePath, ByRef strCopyPath) As Boolean

        Dim objFile As Object
        Dim objFSO As Object
        Dim bolRet As Boolean

        bolRet = False

        On Error GoTo TAG_pFileCopy_ERROR

        objFSO = CreateObject("Scripting.FileSystemObject")

        objFSO.CopyFile(strFilePath, strCopyPath)

        objFSO = Nothing

        objFile = Nothing

        Return True

TAG_pFileCopy_ERROR:
        objFile = Nothing
        objFSO = Nothing
        Exit Function
    End Function

    ''' <summary>
    ''' DeleteFile is called without the force flag, so a read-only file, such as one marked by
    ''' pSetFileAttributes, raises an error and the function returns False.
    ''' </summary>
    Public Function pFileDel(ByRef strFilePath) As Boolean

        Dim objFile As Object
        Dim objFSO As Object
        Dim bolRet As Boolean

        bolRet = False

        On Error GoTo TAG_pFileDel_ERROR

        objFSO = CreateObject("Scripting.FileSystemObject")

        objFSO.DeleteFile(strFilePath)

        objFSO = Nothing

        objFile = Nothing

        Return True

TAG_pFileDel_ERROR:
        objFile = Nothing
        objFSO = Nothing
        Exit Function
    End Function

    ''' <summary>
    ''' Marks a file read-only, leaving its other attribute bits alone, and returns False if the
    ''' file cannot be found or changed.
    ''' </summary>
    Public Function pSetFileAttributes(ByRef strFilePath As String) As Boolean

        Dim objFSO As Object
        Dim objFile As Object
        Dim bolRet As Boolean

        bolRet = False

        On Error GoTo TAG_pSetFileAttributes_ERROR

        objFSO = CreateObject("Scripting.FileSystemObject")

        objFile = objFSO.GetFile(objFSO.GetAbsolutePathName(strFilePath))      'オブジェクト作成

        If IsDBNull(objFile) = False Then
            ' Not binds tighter than And, so the test is (Not Attributes) And ReadOnly, which is 1
            ' only when the read-only bit is clear.
            If Not objFile.Attributes And FileAttribute.ReadOnly Then   'ReadOnly 属性が設定されていなかったら
                With objFile
                    ' The bit is known to be clear at this point, so Xor sets it without changing
                    ' any other bit.
                    .Attributes = .Attributes Xor FileAttribute.ReadOnly  '属性を付ける
                End With
            End If
            ' True is returned whether the file was already read-only or has just been marked.
            bolRet = True
        End If

        objFile = Nothing
        objFSO = Nothing

        Return bolRet

TAG_pSetFileAttributes_ERROR:
        objFile = Nothing
        objFSO = Nothing
        Exit Function
    End Function
End Module
