' Stand-in for the Windows Script Host object model (COM, IWshRuntimeLibrary), which cannot be
' had here. Only the members KeepOnline calls. Save writes a plain text file at the shortcut's
' path that names its target and the other values set, one "name=value" line each; it is not a
' Windows shell link.
Imports System.IO
Imports System.Text

Namespace Global.IWshRuntimeLibrary

    Public Class WshShell

        Public Function CreateShortcut(ByVal PathLink As String) As Object
            Return New IWshShortcut(PathLink)
        End Function

    End Class

    Public Class IWshShortcut

        Public ReadOnly Property FullName As String
        Public Property TargetPath As String = ""
        Public Property WindowStyle As Integer = 1
        Public Property Description As String = ""
        Public Property WorkingDirectory As String = ""
        Public Property IconLocation As String = ""

        Public Sub New(ByVal PathLink As String)
            FullName = PathLink
        End Sub

        Public Sub Save()
            Dim sb As New StringBuilder
            sb.AppendLine("TargetPath=" & TargetPath)
            sb.AppendLine("WindowStyle=" & WindowStyle)
            sb.AppendLine("Description=" & Description)
            sb.AppendLine("WorkingDirectory=" & WorkingDirectory)
            sb.AppendLine("IconLocation=" & IconLocation)
            File.WriteAllText(FullName, sb.ToString)
        End Sub

    End Class

End Namespace
