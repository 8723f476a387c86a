' Pairs the text shown for a selection list entry with the text sent when it is downloaded;
' ToString joins them in the same "display,download" form that CSelectionList writes to and reads
' back from the INI file.
Option Explicit On
Option Strict On
Option Infer On

Public Class CSelectionListEntry
    Private m_displayString As String
    Private m_downloadString As String

    Public Property DisplayString As String
        Get
            Return m_displayString
        End Get
        Set(value As String)
            m_displayString = value
        End Set
    End Property

    Public Property DownloadString As String
        Get
            Return m_downloadString
        End Get
        Set(value As String)
            m_downloadString = value
        End Set
    End Property

    Public Sub New(newDisplayString As String, newDownloadString As String)
        Me.DisplayString = newDisplayString
        Me.DownloadString = newDownloadString
    End Sub

    Public Overrides Function ToString() As String
        Return String.Format("{0},{1}", Me.DisplayString, Me.DownloadString)
    End Function

End Class
