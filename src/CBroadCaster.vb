''' <summary>
''' Relays application-wide messages to every handler of BroadcastReceived. RaiseEvent runs the
''' handlers synchronously on the sender's thread, so each handler finishes before sendBroadCast
''' returns, and the call does nothing when no handler is attached. Message ids start at 1 and count
''' up in declaration order, so inserting a member renumbers all members after it. The overload
''' without a parameter sends 0.
''' </summary>
Public Class CBroadCaster

    Public Enum BroadcastMessageId
        CMD_ACTIVATE = 1
        MSG_FORM_ACTIVATED

        CMD_COMMAND ' parameter = command id
        CMD_UPDATE_GUI
        CMD_DISABLE_GUI
        CMD_ENABLE_GUI

        MSG_CONNECTION_MADE
        MSG_CONNECTION_LOST

        MSG_READER_VERSION_RECEIVED
        MSG_TAGDISPLAYFORMAT_CHANGED
        MSG_AUTOSIZELISTVIEWCOLUMNS_CHANGED
        MSG_LISTVIEW_COLUMN_ORDER_CHANGED
        MSG_ALERTLIST_CHANGED
        MSG_READERSETTINGS_CONFIG_CHANGED
        MSG_LNGFILES_CHANGED
        MSG_CURRENT_LNGFILE_CHANGING
        MSG_CURRENT_LNGFILE_CHANGED
        MSG_OPTIONS_CHANGED
        MSG_MODAL_WINDOW_CLOSED ' param1: hWnd

        MSG_DATA_CHANGED
        MSG_UPDATE_DATA
        MSG_PROGRAM_UPDATE_REQUESTED
    End Enum

#Region "event receivers"

    Public Event BroadcastReceived(ByVal messageId As BroadcastMessageId, ByVal iParameter As Integer)

#End Region 'event receivers


    Public Sub sendBroadCast(ByVal messageId As BroadcastMessageId)
        RaiseEvent BroadcastReceived(messageId, 0)
    End Sub

    Public Sub sendBroadCast(ByVal messageId As BroadcastMessageId, ByVal iParameter As Integer)
        RaiseEvent BroadcastReceived(messageId, iParameter)
    End Sub

End Class
