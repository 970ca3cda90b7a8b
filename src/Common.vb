' Reports facts about the running program: its startup folder, assembly name, version, title,
' executable write time, and whether another copy is running. UpdateDate and PrevInstance both
' build on EXEName, and CommException carries a message through ApplicationException.
Imports System.IO

Friend Class App
    ''' <summary>
    ''' 程式目錄
    ''' </summary>
    Public Shared ReadOnly Property Path() As String
        Get
            Return System.Windows.Forms.Application.StartupPath
        End Get
    End Property

    ''' <summary>
    ''' 程式名稱
    ''' </summary>
    Public Shared ReadOnly Property EXEName() As String
        Get
            Return My.Application.Info.AssemblyName
        End Get
    End Property

    ''' <summary>
    ''' 取出版本號
    ''' </summary>
    Public Shared ReadOnly Property Version() As String
        Get
            Return My.Application.Info.Version.ToString
        End Get
    End Property

    ''' <summary>
    ''' 程式標題
    ''' </summary>
    Public Shared ReadOnly Property Title() As String
        Get
            Return My.Application.Info.Title()
        End Get
    End Property

    ''' <summary>
    ''' 更新日期 
    ''' </summary>
    Public Shared ReadOnly Property UpdateDate() As String
        Get
            ' The executable is looked up in the startup folder as the assembly name plus ".exe".
            Dim s As String = Path & "\" & EXEName & ".exe"
            Dim fi As FileInfo = New FileInfo(s)
            ' Uses a zero-padded 24-hour pattern, so the returned strings sort in time order.
            UpdateDate = Format(fi.LastWriteTime, "yyyy-MM-dd HH:mm:ss")
        End Get
    End Property

    ''' <summary>
    ''' 檢查是否已開啟一份
    ''' </summary>
    Public Shared ReadOnly Property PrevInstance() As Boolean
        Get
            Dim strProcName As String = EXEName()
            ' The calling process is itself in this list, so only a count above one means another
            ' process shares the name.
            If Process.GetProcessesByName(strProcName).Length > 1 Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property
End Class

Friend Class CommException
    Inherits ApplicationException

    Sub New(ByVal Reason As String)
        MyBase.New(Reason)
    End Sub

End Class
