' Stand-in for Scripting.FileSystemObject (the Windows Script Runtime COM object), which basFile.vb
' creates late-bound with CreateObject("Scripting.FileSystemObject"); under Mono that returns this
' class through its ProgId. Only the members basFile.vb calls, over System.IO. Paths may be POSIX
' ("/tmp/x.csv") or built with "\" ("/work/bin\MudResearch.sys"): each "\" is read as "/".
' Attributes carry the FSO values: ReadOnly 1, Hidden 2, System 4, Directory 16, Archive 32.
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Global.Scripting

    <ProgId("Scripting.FileSystemObject")>
    Public Class FileSystemObject

        ''' <summary>Full path; "\" becomes "/", a trailing "/" is dropped. A drive-letter path ("C:\x") is
        ''' kept as it is, since no such drive exists here.</summary>
        Public Function GetAbsolutePathName(ByVal Path As String) As String
            Dim p As String = ToLocalPath(Path)
            If HasDriveLetter(p) Then Return p
            If p = "" Then p = "."
            p = IO.Path.GetFullPath(p)
            If p.Length > 1 AndAlso p.EndsWith("/") Then p = p.TrimEnd("/"c)
            If p = "" Then p = "/"
            Return p
        End Function

        ''' <summary>"/" for a rooted path, "C:" for a drive-letter path, otherwise "".</summary>
        Public Function GetDriveName(ByVal Path As String) As String
            Dim p As String = ToLocalPath(Path)
            If HasDriveLetter(p) Then Return p.Substring(0, 2)
            If p.StartsWith("/") Then Return "/"
            Return ""
        End Function

        Public Function GetDrive(ByVal DriveSpec As String) As Drive
            Return New Drive(ToLocalPath(DriveSpec))
        End Function

        Public Function FolderExists(ByVal FolderSpec As String) As Boolean
            Return Directory.Exists(ToLocalPath(FolderSpec))
        End Function

        Public Function FileExists(ByVal FileSpec As String) As Boolean
            Return IO.File.Exists(ToLocalPath(FileSpec))
        End Function

        Public Function GetFolder(ByVal FolderPath As String) As Folder
            Dim p As String = ToLocalPath(FolderPath)
            If Not Directory.Exists(p) Then Throw New DirectoryNotFoundException("Path not found: " & FolderPath)
            Return New Folder(p)
        End Function

        Public Function GetFile(ByVal FilePath As String) As File
            Dim p As String = ToLocalPath(FilePath)
            If Not IO.File.Exists(p) Then Throw New FileNotFoundException("File not found", FilePath)
            Return New File(p)
        End Function

        ''' <summary>Overwrites an existing target, as FSO does by default, but not a read-only one
        ''' (FSO raises "Permission denied"). A target ending in "/" is a folder.</summary>
        Public Sub CopyFile(ByVal Source As String, ByVal Destination As String)
            Dim strSrc As String = ToLocalPath(Source)
            Dim strDst As String = ToLocalPath(Destination)
            If strDst.EndsWith("/") Then strDst &= IO.Path.GetFileName(strSrc)
            If IO.File.Exists(strDst) AndAlso IsReadOnly(strDst) Then
                Throw New UnauthorizedAccessException("Permission denied: " & Destination)
            End If
            IO.File.Copy(strSrc, strDst, True)
        End Sub

        ''' <summary>Without FSO's force flag: a missing file or a read-only one raises an error.</summary>
        Public Sub DeleteFile(ByVal FileSpec As String)
            Dim p As String = ToLocalPath(FileSpec)
            If Not IO.File.Exists(p) Then Throw New FileNotFoundException("File not found", FileSpec)
            If IsReadOnly(p) Then Throw New UnauthorizedAccessException("Permission denied: " & FileSpec)
            IO.File.Delete(p)
        End Sub

        Friend Shared Function ToLocalPath(ByVal Path As String) As String
            If Path Is Nothing Then Return ""
            Return Path.Replace("\"c, "/"c)
        End Function

        Private Shared Function HasDriveLetter(ByVal p As String) As Boolean
            Return p.Length >= 2 AndAlso p(1) = ":"c AndAlso Char.IsLetter(p(0))
        End Function

        ' FSO 属性値に変換（Mono は書き込み権のないファイルを ReadOnly、"." で始まる名前を Hidden にする）
        Friend Shared Function FsoAttributes(ByVal p As String) As Integer
            Return CInt(IO.File.GetAttributes(p)) And (1 Or 2 Or 4 Or 16 Or 32)
        End Function

        Friend Shared Function IsReadOnly(ByVal p As String) As Boolean
            Return (FsoAttributes(p) And 1) <> 0
        End Function

    End Class

    Public Class Drive
        Private ReadOnly mRoot As String

        Friend Sub New(ByVal root As String)
            mRoot = root
        End Sub

        ''' <summary>Only the root "/" (or another existing absolute folder) is ready; drive letters never are.</summary>
        Public ReadOnly Property IsReady As Boolean
            Get
                Return mRoot.StartsWith("/") AndAlso Directory.Exists(mRoot)
            End Get
        End Property
    End Class

    Public Class Folder
        Private ReadOnly mPath As String

        Friend Sub New(ByVal path As String)
            mPath = path
        End Sub

        ''' <summary>Directory (16), plus ReadOnly (1) when the folder has no write permission.</summary>
        Public ReadOnly Property Attributes As Integer
            Get
                Return FileSystemObject.FsoAttributes(mPath)
            End Get
        End Property
    End Class

    Public Class File
        Private ReadOnly mPath As String

        Friend Sub New(ByVal path As String)
            mPath = path
        End Sub

        Public ReadOnly Property Size As Long
            Get
                Return New FileInfo(mPath).Length
            End Get
        End Property

        Public ReadOnly Property DateLastModified As Date
            Get
                Return IO.File.GetLastWriteTime(mPath)
            End Get
        End Property

        ''' <summary>Setting changes only the ReadOnly bit on disk: set, the write permissions are
        ''' removed; cleared, the file is writable again.</summary>
        Public Property Attributes As Integer
            Get
                Return FileSystemObject.FsoAttributes(mPath)
            End Get
            Set(ByVal value As Integer)
                If (value And 1) <> 0 Then
                    IO.File.SetAttributes(mPath, FileAttributes.ReadOnly)
                Else
                    IO.File.SetAttributes(mPath, FileAttributes.Normal)
                End If
            End Set
        End Property
    End Class

End Namespace
