''' <summary>
''' 外部工具的启动类型，顺序与属性窗口的启动类型下拉框一致
''' </summary>
Public Enum ToolStartupType
    Manual = 0
    Auto = 1
End Enum

''' <summary>
''' 外部工具
''' </summary>
Public Class ToolItem
    Public Name As String
    Public Description As String
    Public FileName As String
    Public Arguments As String
    Public StartupType As ToolStartupType

    ''' <summary>
    ''' 本程序为该工具启动的进程
    ''' </summary>
    Private ToolProcess As Process

    Public ReadOnly Property IsRunning() As Boolean
        Get
            ' False before the first Run and after the started process exits.
            Return ToolProcess IsNot Nothing AndAlso Not ToolProcess.HasExited
        End Get
    End Property

    Public Sub Run()
        ' With UseShellExecute off, FileName is launched directly rather than through a file
        ' association, and each call replaces the process being tracked.
        ToolProcess = Process.Start(New ProcessStartInfo(FileName, Arguments) With {.UseShellExecute = False})
    End Sub

    Public Sub [Stop]()
        ' Only the process from the latest Run is killed, and only while it is still running.
        If IsRunning Then ToolProcess.Kill()
    End Sub
End Class
