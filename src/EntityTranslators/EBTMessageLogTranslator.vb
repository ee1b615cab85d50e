Imports TALMEBEX.Infrastructure.Interface.Services
Imports TALMEBEX.Services.SystemAdministration.BusinessObjects
Imports TALMEBEX.SystemWide.EBTMessageLogViewer.Interface.BusinessEntities

Namespace EntityTranslators

    ''' <summary>
    ''' Turns one logged message of the server into the viewer's, each response through its own
    ''' translator.
    ''' </summary>
    Public Class EBTMessageLogTranslator
        Inherits EntityMapperTranslator(Of cEBTMessageLogReadOnly, EBTMessageLogReadOnly)

        ''' <summary>
        ''' Copies the plain fields, then adds two derived parts: the latest disposition time in
        ''' local time, and the response list. Each response is translated through the same service,
        ''' which for an EBTMessageLogResponse reaches EBTMessageLogResponseTranslator.
        ''' </summary>
        Protected Overrides Function ServiceToBusiness(ByVal service As IEntityTranslatorService, ByVal value As EBTMessageLogReadOnly) As cEBTMessageLogReadOnly
            Dim message As New cEBTMessageLogReadOnly With {.EconomicUnitNr = value.EconomicUnitNr, .EBTMessageTypeDc = value.EBTMessageTypeDc,
                                                            .EBTMessageDt = value.EBTMessageDt, .LatestDisposition = value.LatestDisposition,
                                                            .EBTMessageContentsXML = value.EBTMessageContentsXML}
            ' A message with no latest disposition leaves latestDispositionLocalTm as Nothing. A
            ' response without a resend instead keeps Date.MinValue in its non-nullable ResendDt.
            If value.LatestDispositionDt.HasValue Then
                message.latestDispositionLocalTm = value.LatestDispositionDt.Value.LocalDateTime
            End If
            ' Responses keep the server's order, and a message with no responses gets an empty
            ' list.
            For Each response As EBTMessageLogResponse In value.EBTMessageLogResponseList
                message.cEBTMessageLogResponseList.Add(service.Translate(Of cEBTMessageLogResponse)(response))
            Next
            Return message
        End Function
    End Class

End Namespace
