Namespace [Interface].BusinessEntities

    ''' <summary>
    ''' One response of the host to a logged EBT message, with its disposition.
    ''' </summary>
    Public Class cEBTMessageLogResponse
        Public Property DispositionCd As String
        Public Property DispositionDt As DateTimeOffset
        Public Property DispositionText As String

        ''' <summary>
        ''' When the message was resent for this response, in local time; Date.MinValue when it
        ''' never was.
        ''' </summary>
        Public Property ResendDt As Date

        Public Property EBTHostReturnCd As String
        Public Property UserName As String
        Public Property EBTMessageResponseContentsXML As String

        ''' <summary>
        ''' The sent date and time that the response grid shows.
        ''' </summary>
        Public ReadOnly Property ResendDtTime As Date
            Get
                Return ResendDt
            End Get
        End Property

        ''' <summary>
        ''' The disposition date and time, in local time, that the response grid shows.
        ''' </summary>
        Public ReadOnly Property MessageDtTime As Date
            Get
                Return DispositionDt.LocalDateTime
            End Get
        End Property
    End Class

End Namespace
