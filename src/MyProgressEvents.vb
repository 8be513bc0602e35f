' Event data carrying three strings that are set once in the constructor and exposed only through
' read-only properties.
Imports System
Public Class MyProgressEvents : Inherits EventArgs

    Private message01 As String
    Private message02 As String
    Private message03 As String

    ''' <summary>
    ''' Arguments are stored in the order given, with no checks.
    ''' </summary>
    Public Sub New(message_01 As String, message_02 As String, message_03 As String)

        message01 = message_01
        message02 = message_02
        message03 = message_03

    End Sub

    Public ReadOnly Property get_message01() As String
        Get
            Return message01
        End Get
    End Property

    Public ReadOnly Property get_message02() As String
        Get
            Return message02
        End Get
    End Property
    Public ReadOnly Property get_message03() As String
        Get
            Return message03
        End Get
    End Property
End Class
