''' <summary>
''' Keeps an in-memory message history. AddMsg grows cMessages by one slot and fills a new clsMsg
''' with the text, the type and the current time. It then shows the text on the main form's status
''' item.
''' </summary>
Module modErr
    Friend cMessages() As clsMsg = {}
    Friend Sub AddMsg(ByVal MsgText As String, ByVal MsgTyp As modErr.eMsgTyp)
        ReDim Preserve cMessages(cMessages.GetUpperBound(0) + 1)
        cMessages(cMessages.GetUpperBound(0)) = New clsMsg()
        With cMessages(cMessages.GetUpperBound(0))
            .msg = MsgText
            .typ = MsgTyp
            .time = Now
            If .typ = eMsgTyp.err Then
            End If
        End With
        ' Each ampersand is doubled so the status item shows it literally rather than reading it
        ' as a mnemonic marker.
        frmCBM.tooStatus.Text = MsgText.Replace("&", "&&")
    End Sub
    Public Enum eMsgTyp
        info = 0
        warn = 1
        err = 2
    End Enum
    Public Class clsMsg
        Friend blockID As Integer
        Friend formID As Integer
        Friend msg As String
        Friend time As Date
        Friend typ As modErr.eMsgTyp
        Public Overrides Function ToString() As String
            Return (msg)
        End Function
    End Class
End Module
