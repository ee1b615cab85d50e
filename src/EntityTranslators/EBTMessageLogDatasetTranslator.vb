Imports TALMEBEX.Infrastructure.Interface.Services
Imports TALMEBEX.Services.SystemAdministration.BusinessObjects
Imports TALMEBEX.SystemWide.EBTMessageLogViewer.Interface.BusinessEntities

Namespace EntityTranslators

    ''' <summary>
    ''' Turns the server's search result into the viewer's, each row through its own translator.
    ''' </summary>
    Public Class EBTMessageLogDatasetTranslator
        Inherits EntityMapperTranslator(Of cEBTMessageLogDatasetEntity, EBTMessageLogReadOnlyDatasetEntity)

        ''' <summary>
        ''' The translator service calls this once it matches the target and source types to this
        ''' translator. It passes its own instance along, so each row goes to whichever registered
        ''' translator takes EBTMessageLogReadOnly to cEBTMessageLogReadOnly, for example
        ''' EBTMessageLogTranslator.
        ''' </summary>
        Protected Overrides Function ServiceToBusiness(ByVal service As IEntityTranslatorService, ByVal value As EBTMessageLogReadOnlyDatasetEntity) As cEBTMessageLogDatasetEntity
            Dim entity As New cEBTMessageLogDatasetEntity
            For Each row As EBTMessageLogReadOnly In value.EBTMessageLogList
                ' Rows keep the server's order. A search that found nothing gives an entity with
                ' an empty list rather than Nothing.
                entity.cEBTMessageLogList.Add(service.Translate(Of cEBTMessageLogReadOnly)(row))
            Next
            Return entity
        End Function
    End Class

End Namespace
