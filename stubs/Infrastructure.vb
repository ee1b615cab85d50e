' Stand-in for the shell's infrastructure interface library: presenters, WorkItem controllers,
' event arguments, ClientList and the entity translator service. Only what the module calls.
Imports System.ComponentModel
Imports Microsoft.Practices.CompositeUI
Imports Microsoft.Practices.CompositeUI.SmartParts
Imports TALMEBEX.ErrorMessageController.Interface.BusinessEntities
Imports TALMEBEX.Infrastructure.Interface.BusinessEntities
Imports TALMEBEX.Infrastructure.Library.UI

Namespace TALMEBEX.Infrastructure.Interface

    Public Class EventArgs(Of T) : Inherits System.EventArgs
        Public Sub New(ByVal data As T)
            Me.Data = data
        End Sub

        Public ReadOnly Property Data As T
    End Class

    Public Class EventArgs(Of T1, T2, T3, T4, T5) : Inherits System.EventArgs
        Public Sub New(ByVal first As T1, ByVal second As T2, ByVal third As T3, ByVal fourth As T4, ByVal fifth As T5)
            Me.First = first
            Me.Second = second
            Me.Third = third
            Me.Fourth = fourth
            Me.Fifth = fifth
        End Sub

        Public ReadOnly Property First As T1
        Public ReadOnly Property Second As T2
        Public ReadOnly Property Third As T3
        Public ReadOnly Property Fourth As T4
        Public ReadOnly Property Fifth As T5
    End Class

    Public MustInherit Class Presenter(Of TView) : Implements IDisposable

        Public Property View As TView

        <ServiceDependency()>
        Public Property WorkItem As WorkItem

        Public Overridable Sub OnViewReady()
        End Sub

        ''' <summary>Closes the view in the workspace of this WorkItem or of a parent that shows it.</summary>
        Protected Sub CloseView()
            Dim owner As WorkItem = WorkItem
            Do Until owner Is Nothing
                Dim showing As IWorkspace = owner.Workspaces.Values.FirstOrDefault(Function(w) w.SmartParts.Contains(View))
                If showing IsNot Nothing Then
                    showing.Close(View)
                    Return
                End If
                owner = owner.Parent
            Loop
        End Sub

        ''' <summary>A view that shows starts with a clear message area in the shell.</summary>
        Protected Sub ShowSystemMessage()
            WorkItem.EventTopics("ShowMessages").Fire(Me, New EventArgs(Of ClientList(Of cErrorMessage))(New ClientList(Of cErrorMessage)))
        End Sub

        ''' <summary>A view that closes takes its messages with it.</summary>
        Protected Sub RemoveSystemMessage()
            ShowSystemMessage()
        End Sub

        ''' <summary>The presenter leaves its WorkItem, and with it the event broker.</summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            WorkItem.Items.Remove(Me)
        End Sub
    End Class

    Public MustInherit Class WorkItemController

        <ServiceDependency()>
        Public Property WorkItem As WorkItem

        Public Overridable Sub Run()
        End Sub

        Protected Function ShowViewInWorkspace(Of TView)(ByVal workspaceName As String) As TView
            Return ShowViewInWorkspace(Of TView)(Nothing, workspaceName)
        End Function

        ''' <summary>Builds a new view in this WorkItem and shows it in the named workspace.</summary>
        Protected Function ShowViewInWorkspace(Of TView)(ByVal smartPartInfo As WindowSmartPartInfo, ByVal workspaceName As String) As TView
            Dim view As TView = WorkItem.SmartParts.AddNew(Of TView)()
            WorkItem.Workspaces(workspaceName).Show(view, smartPartInfo)
            Return view
        End Function
    End Class

    ''' <summary>A WorkItem run by a controller that it builds on first use.</summary>
    Public Class ControlledWorkItem(Of TController As WorkItemController) : Inherits WorkItem
        Private _controller As TController

        Public ReadOnly Property Controller As TController
            Get
                If _controller Is Nothing Then
                    _controller = Items.AddNew(Of TController)()
                End If
                Return _controller
            End Get
        End Property
    End Class

End Namespace

Namespace TALMEBEX.Infrastructure.Interface.BusinessEntities

    ''' <summary>A list of entities that finds and orders its items by property values named as strings.</summary>
    Public Class ClientList(Of T) : Inherits List(Of T)

        ''' <summary>Adds to results every item whose named properties all equal the given values.</summary>
        Public Sub FindIntheList(ByVal criteria As Hashtable, ByVal results As ClientList(Of T))
            results.AddRange(Me.Where(Function(item) Matches(item, criteria)))
        End Sub

        ''' <summary>Sets result to the first matching item, or to Nothing when none matches.</summary>
        Public Sub FindFirstInTheList(ByVal criteria As Hashtable, ByRef result As T)
            result = Me.FirstOrDefault(Function(item) Matches(item, criteria))
        End Sub

        Public Sub SortList(ByVal propertyName As String, ByVal direction As ListSortDirection)
            Dim key As Func(Of T, Object) = Function(item) GetType(T).GetProperty(propertyName).GetValue(item, Nothing)
            Dim sorted As List(Of T) = If(direction = ListSortDirection.Ascending, Me.OrderBy(key), Me.OrderByDescending(key)).ToList()
            Clear()
            AddRange(sorted)
        End Sub

        Private Shared Function Matches(ByVal item As T, ByVal criteria As Hashtable) As Boolean
            Return criteria.Keys.Cast(Of String)().All(Function(name) Object.Equals(GetType(T).GetProperty(name).GetValue(item, Nothing), criteria(name)))
        End Function
    End Class

End Namespace

Namespace TALMEBEX.Infrastructure.Interface.Services

    Public Interface IEntityTranslator
        Function CanTranslate(ByVal targetType As Type, ByVal sourceType As Type) As Boolean
        Function Translate(ByVal service As IEntityTranslatorService, ByVal targetType As Type, ByVal source As Object) As Object
    End Interface

    Public Interface IEntityTranslatorService
        Sub RegisterEntityTranslator(ByVal translator As IEntityTranslator)
        Function Translate(Of TTarget)(ByVal source As Object) As TTarget
    End Interface

    ''' <summary>Base of a translator that turns one service entity type into one business entity type.</summary>
    Public MustInherit Class EntityMapperTranslator(Of TBusinessEntity, TServiceEntity) : Implements IEntityTranslator

        Public Function CanTranslate(ByVal targetType As Type, ByVal sourceType As Type) As Boolean Implements IEntityTranslator.CanTranslate
            Return targetType Is GetType(TBusinessEntity) AndAlso sourceType Is GetType(TServiceEntity)
        End Function

        Public Function Translate(ByVal service As IEntityTranslatorService, ByVal targetType As Type, ByVal source As Object) As Object Implements IEntityTranslator.Translate
            Return ServiceToBusiness(service, DirectCast(source, TServiceEntity))
        End Function

        Protected MustOverride Function ServiceToBusiness(ByVal service As IEntityTranslatorService, ByVal value As TServiceEntity) As TBusinessEntity
    End Class

    Public Class EntityTranslatorService : Implements IEntityTranslatorService
        Private ReadOnly _translators As New List(Of IEntityTranslator)

        Public Sub RegisterEntityTranslator(ByVal translator As IEntityTranslator) Implements IEntityTranslatorService.RegisterEntityTranslator
            _translators.Add(translator)
        End Sub

        ''' <summary>Translates with the first registered translator that takes the source's type to TTarget.</summary>
        Public Function Translate(Of TTarget)(ByVal source As Object) As TTarget Implements IEntityTranslatorService.Translate
            Dim translator As IEntityTranslator = _translators.FirstOrDefault(Function(t) t.CanTranslate(GetType(TTarget), source.GetType()))
            If translator Is Nothing Then
                Throw New InvalidOperationException("No translator from " & source.GetType().FullName & " to " & GetType(TTarget).FullName & " is registered.")
            End If
            Return DirectCast(translator.Translate(Me, GetType(TTarget), source), TTarget)
        End Function
    End Class

End Namespace
