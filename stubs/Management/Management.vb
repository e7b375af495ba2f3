' Stand-in for WMI's System.Management, which Mono does not implement. It answers only
' "SELECT CommandLine FROM Win32_Process WHERE ProcessId = N", read from /proc/N/cmdline.
Namespace System.Management

    Public Class ManagementObjectSearcher
        Implements IDisposable
        Private ReadOnly query As String

        Public Sub New(queryString As String)
            query = queryString
        End Sub

        Public Function [Get]() As ManagementObjectCollection
            Dim m = Regex.Match(query, "^\s*SELECT\s+CommandLine\s+FROM\s+Win32_Process\s+WHERE\s+ProcessId\s*=\s*(\d+)\s*$", RegexOptions.IgnoreCase)
            If Not m.Success Then Throw New NotSupportedException("Only the Win32_Process CommandLine query is supported: " & query)
            Dim result As New ManagementObjectCollection()
            Dim procDir = "/proc/" & m.Groups(1).Value
            Try
                result.Add(New ManagementObject With {.CommandLine = CommandLine(procDir)})
            Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
            End Try ' process gone or unreadable: empty collection
            Return result
        End Function

        ' As Windows shows it: for "mono [options] App.exe args" the full path of App.exe and the args.
        Private Shared Function CommandLine(procDir As String) As String
            Dim args = File.ReadAllText(procDir & "/cmdline").TrimEnd(ChrW(0)).Split(ChrW(0))
            If args.Length > 1 AndAlso Path.GetFileName(args(0)).ToLowerInvariant().Contains("mono") Then
                Dim i = Array.FindIndex(args, 1, Function(a) a.EndsWith(".exe", StringComparison.OrdinalIgnoreCase))
                If i > 0 Then
                    args = args.Skip(i).ToArray()
                    If Not Path.IsPathRooted(args(0)) Then args(0) = Path.GetFullPath(Path.Combine(ReadLink(procDir & "/cwd"), args(0)))
                End If
            End If
            ' Arguments are joined with single spaces and never re-quoted, so one that contains a
            ' space reads as two, while Windows gives the command line back as the process
            ' received it.
            Return String.Join(" ", args)
        End Function

        Private Declare Function NativeReadLink Lib "libc" Alias "readlink" (path As String, buf As Byte(), size As IntPtr) As IntPtr

        Private Shared Function ReadLink(linkPath As String) As String
            Dim buf(4095) As Byte
            Dim n = NativeReadLink(linkPath, buf, New IntPtr(buf.Length)).ToInt32()
            If n < 0 Then Throw New IOException("readlink failed: " & linkPath)
            Return Text.Encoding.UTF8.GetString(buf, 0, n)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class ManagementObjectCollection
        Inherits Collections.ObjectModel.Collection(Of ManagementObject)
    End Class

    Public Class ManagementObject
        Friend CommandLine As String

        Default Public ReadOnly Property Item(propertyName As String) As Object
            Get
                If String.Equals(propertyName, "CommandLine", StringComparison.OrdinalIgnoreCase) Then Return CommandLine
                ' Asking for any other property throws ArgumentException here, whereas
                ' System.Management reports an unknown property name with a ManagementException.
                Throw New ArgumentException("Not found: " & propertyName)
            End Get
        End Property
    End Class

End Namespace
