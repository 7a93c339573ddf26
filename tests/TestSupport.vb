Imports System.Reflection
Imports Mono.Data.Sqlite

''' <summary>A fresh database made from MudResearch.sql, opened and loaded as Sub Main does.</summary>
Public Module TestDb

    Public Function Open() As String
        Dim strDir As String = IO.Path.Combine(IO.Path.GetTempPath(), "mudresearch-" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(strDir)
        Dim strPath As String = IO.Path.Combine(strDir, "MudResearch.sys")
        Using con As New SqliteConnection("Data Source=" & strPath)
            con.Open()
            Using cmd As New SqliteCommand(IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "MudResearch.sql")), con)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        If gclsDB IsNot Nothing Then gclsDB.DisconnectDatabase()
        gstrDBName = strPath
        gstrTyousaTimeS = pGetINI("RESEARCH_YEAR", "START", "")
        gstrTyousaTimeE = pGetINI("RESEARCH_YEAR", "END", "")
        gclsDB = New DBClass(strPath)
        Assert.Equal(CShort(-1), pGetCombData())
        Return strPath
    End Function

    ''' <summary>Disposes every form a test left open.</summary>
    Public Sub CloseForms()
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToArray()
            frm.Dispose()
        Next
    End Sub

    ''' <summary>Runs a query on the test database and returns the first column of the first row.</summary>
    Public Function Scalar(ByVal strSQL As String) As Object
        Return gclsDB.GetItem(strSQL)
    End Function

End Module

''' <summary>Answers each message box the program opens, in order (OK once the answers run out), and keeps its text.</summary>
Public Class MsgBoxes
    Implements IDisposable

    Public ReadOnly Texts As New List(Of String)
    Private ReadOnly mAnswers As Queue(Of DialogResult)
    Private WithEvents mTimer As New Timer With {.Interval = 50}

    Public Sub New(ByVal ParamArray answers() As DialogResult)
        mAnswers = New Queue(Of DialogResult)(answers)
        mTimer.Start()
    End Sub

    Private Sub mTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles mTimer.Tick
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If frm.GetType().Name = "MessageBoxForm" AndAlso frm.Visible Then
                Texts.Add(CStr(frm.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frm)))
                frm.DialogResult = If(mAnswers.Count > 0, mAnswers.Dequeue(), DialogResult.OK)
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mTimer.Stop()
        mTimer.Dispose()
    End Sub

End Class
