' Stand-in for the Composite UI Application Block (CAB) and its ObjectBuilder: the WorkItem tree
' with its services, state, items, smart parts, child WorkItems and workspaces, the building of
' objects that fills what they mark ServiceDependency or CreateNew, and the event broker that
' joins publications and subscriptions by topic name. Only what the module and the shell call.
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports Microsoft.Practices.CompositeUI.EventBroker
Imports Microsoft.Practices.CompositeUI.SmartParts
Imports Microsoft.Practices.ObjectBuilder

Namespace Microsoft.Practices.ObjectBuilder

    <AttributeUsage(AttributeTargets.Property)>
    Public Class CreateNewAttribute : Inherits Attribute
    End Class

    <AttributeUsage(AttributeTargets.Constructor)>
    Public Class InjectionConstructorAttribute : Inherits Attribute
    End Class

End Namespace

Namespace Microsoft.Practices.CompositeUI

    ''' <summary>
    ''' In this stub the attribute carries no Required or Type setting, so every marked member is
    ''' looked up by its declared type and must be found. In CAB the attribute can name another type
    ''' and can mark a dependency as not required.
    ''' </summary>
    <AttributeUsage(AttributeTargets.Parameter Or AttributeTargets.Property)>
    Public Class ServiceDependencyAttribute : Inherits Attribute
    End Class

    Public MustInherit Class ModuleInit
        Public Overridable Sub Load()
        End Sub
    End Class

    Public Class WorkItem
        Private _parent As WorkItem
        Private ReadOnly _eventTopics As New EventTopicCollection

        Public Sub New()
            Services = New ServiceCollection(Me)
            Items = New ManagedObjectCollection(Me)
            SmartParts = New ManagedObjectCollection(Me)
            WorkItems = New ManagedObjectCollection(Me)
            Workspaces = New WorkspaceCollection(Me)
        End Sub

        Public ReadOnly Property State As New State
        Public ReadOnly Property Services As ServiceCollection
        Public ReadOnly Property Items As ManagedObjectCollection
        Public ReadOnly Property SmartParts As ManagedObjectCollection
        Public ReadOnly Property WorkItems As ManagedObjectCollection
        Public ReadOnly Property Workspaces As WorkspaceCollection

        Public ReadOnly Property Parent As WorkItem
            Get
                Return _parent
            End Get
        End Property

        ''' <summary>The one event broker of the whole tree, held by the root WorkItem.</summary>
        Public ReadOnly Property EventTopics As EventTopicCollection
            Get
                Return If(_parent Is Nothing, _eventTopics, _parent.EventTopics)
            End Get
        End Property

        ''' <summary>
        ''' Builds an object in this WorkItem: its InjectionConstructor (or its only one) gets its
        ''' parameters from the services, then its ServiceDependency and CreateNew properties are
        ''' filled, then its publications and subscriptions join the event broker.
        ''' </summary>
        Friend Function BuildNew(ByVal typeToBuild As Type) As Object
            Dim constructors As ConstructorInfo() = typeToBuild.GetConstructors()
            Dim constructor As ConstructorInfo = If(constructors.FirstOrDefault(Function(c) c.IsDefined(GetType(InjectionConstructorAttribute), False)), constructors(0))
            Dim built As Object = constructor.Invoke(constructor.GetParameters().Select(Function(p) Resolve(p.ParameterType)).ToArray())

            If TypeOf built Is WorkItem Then
                DirectCast(built, WorkItem)._parent = Me
            End If

            For Each prop As PropertyInfo In typeToBuild.GetProperties()
                If prop.IsDefined(GetType(ServiceDependencyAttribute), True) Then
                    prop.SetValue(built, Resolve(prop.PropertyType), Nothing)
                ElseIf prop.IsDefined(GetType(CreateNewAttribute), True) Then
                    prop.SetValue(built, Items.AddNew(prop.PropertyType), Nothing)
                End If
            Next

            EventTopics.Register(built)
            Return built
        End Function

        Private Function Resolve(ByVal dependencyType As Type) As Object
            If dependencyType Is GetType(WorkItem) Then
                Return Me
            End If
            Return Services.Get(dependencyType, True)
        End Function
    End Class

    Public Class State
        Private ReadOnly _values As New Dictionary(Of String, Object)

        ''' <summary>Nothing for a key that holds no value.</summary>
        Default Public Property Item(ByVal key As String) As Object
            Get
                Dim value As Object = Nothing
                _values.TryGetValue(key, value)
                Return value
            End Get
            Set(ByVal value As Object)
                _values(key) = value
            End Set
        End Property

        Public Sub Remove(ByVal key As String)
            _values.Remove(key)
        End Sub
    End Class

    Public Class ServiceCollection
        Private ReadOnly _owner As WorkItem
        Private ReadOnly _services As New Dictionary(Of Type, Object)

        Friend Sub New(ByVal owner As WorkItem)
            _owner = owner
        End Sub

        Public Sub Add(Of TService)(ByVal service As TService)
            ' In this stub a second service of the same type replaces the first. CAB's
            ' ServiceCollection throws an ArgumentException for a duplicate service type.
            _services(GetType(TService)) = service
        End Sub

        Public Function [Get](Of TService)(Optional ByVal ensureExists As Boolean = False) As TService
            Return DirectCast([Get](GetType(TService), ensureExists), TService)
        End Function

        ''' <summary>
        ''' Looks the service up in this WorkItem, then in its parents; when none holds it, throws
        ''' if ensureExists is True and returns Nothing if not.
        ''' </summary>
        Public Function [Get](ByVal serviceType As Type, Optional ByVal ensureExists As Boolean = False) As Object
            Dim service As Object = Nothing
            If _services.TryGetValue(serviceType, service) Then
                Return service
            ElseIf _owner.Parent IsNot Nothing Then
                Return _owner.Parent.Services.Get(serviceType, ensureExists)
            ElseIf ensureExists Then
                ' CAB throws its ServiceMissingException here; this stub throws an
                ' InvalidOperationException instead.
                Throw New InvalidOperationException("The service " & serviceType.FullName & " is not available.")
            End If
            Return Nothing
        End Function
    End Class

    Public Class ManagedObjectCollection
        Private ReadOnly _owner As WorkItem
        Private ReadOnly _items As New List(Of Object)

        Friend Sub New(ByVal owner As WorkItem)
            _owner = owner
        End Sub

        Public Function AddNew(Of TTypeToBuild)() As TTypeToBuild
            Return DirectCast(AddNew(GetType(TTypeToBuild)), TTypeToBuild)
        End Function

        Public Function AddNew(ByVal typeToBuild As Type) As Object
            Dim item As Object = _owner.BuildNew(typeToBuild)
            _items.Add(item)
            Return item
        End Function

        ''' <summary>A removed object leaves the event broker and receives no more topics.</summary>
        Public Sub Remove(ByVal item As Object)
            _items.Remove(item)
            _owner.EventTopics.Unregister(item)
        End Sub
    End Class

    Public Class WorkspaceCollection : Inherits Dictionary(Of String, IWorkspace)
        Private ReadOnly _owner As WorkItem

        Friend Sub New(ByVal owner As WorkItem)
            _owner = owner
        End Sub

        ''' <summary>The workspace of that name in this WorkItem or the nearest parent that has it.</summary>
        Default Public Shadows ReadOnly Property Item(ByVal name As String) As IWorkspace
            Get
                If ContainsKey(name) OrElse _owner.Parent Is Nothing Then
                    Return MyBase.Item(name)
                End If
                Return _owner.Parent.Workspaces(name)
            End Get
        End Property
    End Class

End Namespace

Namespace Microsoft.Practices.CompositeUI.SmartParts

    <AttributeUsage(AttributeTargets.Class)>
    Public Class SmartPartAttribute : Inherits Attribute
    End Class

    Public Interface IWorkspace
        ReadOnly Property SmartParts As ICollection(Of Object)
        Sub Show(ByVal smartPart As Object, ByVal smartPartInfo As Object)
        Sub Close(ByVal smartPart As Object)
    End Interface

End Namespace

Namespace Microsoft.Practices.CompositeUI.EventBroker

    Public Enum PublicationScope
        [Global]
    End Enum

    Public Enum ThreadOption
        UserInterface
    End Enum

    <AttributeUsage(AttributeTargets.Event)>
    Public Class EventPublicationAttribute : Inherits Attribute
        ''' <summary>
        ''' The scope argument is ignored, so every topic is shared by the whole WorkItem tree. That
        ''' matches CAB's Global scope, the only scope this stub defines.
        ''' </summary>
        Public Sub New(ByVal topic As String, ByVal scope As PublicationScope)
            Me.Topic = topic
        End Sub

        Public ReadOnly Property Topic As String
    End Class

    <AttributeUsage(AttributeTargets.Method)>
    Public Class EventSubscriptionAttribute : Inherits Attribute
        Public Sub New(ByVal topic As String)
            Me.Topic = topic
        End Sub

        Public ReadOnly Property Topic As String

        ''' <summary>Every subscriber runs on the publishing thread, the shell's user interface thread.</summary>
        Public Property Thread As ThreadOption
    End Class

    Public Class EventTopic
        Private ReadOnly _subscriptions As New List(Of KeyValuePair(Of Object, MethodInfo))

        Friend Sub AddSubscription(ByVal subscriber As Object, ByVal handler As MethodInfo)
            _subscriptions.Add(New KeyValuePair(Of Object, MethodInfo)(subscriber, handler))
        End Sub

        Friend Sub RemoveSubscriber(ByVal subscriber As Object)
            _subscriptions.RemoveAll(Function(s) s.Key Is subscriber)
        End Sub

        ''' <summary>
        ''' Calls each subscriber in turn; one that an earlier subscriber tore down meanwhile is
        ''' skipped.
        ''' </summary>
        Public Sub Fire(ByVal sender As Object, ByVal e As EventArgs)
            For Each subscription As KeyValuePair(Of Object, MethodInfo) In _subscriptions.ToList()
                If _subscriptions.Contains(subscription) Then
                    Try
                        ' In this stub the first subscriber that throws ends the loop, so later
                        ' subscribers are not called, and its exception reaches the publisher
                        ' unwrapped. CAB calls every subscriber and then throws one
                        ' EventTopicException that holds all their exceptions.
                        subscription.Value.Invoke(subscription.Key, New Object() {sender, e})
                    Catch ex As TargetInvocationException
                        ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
                    End Try
                End If
            Next
        End Sub
    End Class

    Public Class EventTopicCollection
        Private ReadOnly _topics As New Dictionary(Of String, EventTopic)

        Default Public ReadOnly Property Item(ByVal topic As String) As EventTopic
            Get
                If Not _topics.ContainsKey(topic) Then
                    _topics(topic) = New EventTopic
                End If
                Return _topics(topic)
            End Get
        End Property

        Friend Sub Register(ByVal item As Object)
            Dim fire As MethodInfo = GetType(EventTopic).GetMethod("Fire")
            For Each published As EventInfo In item.GetType().GetEvents()
                For Each publication As EventPublicationAttribute In published.GetCustomAttributes(GetType(EventPublicationAttribute), True)
                    published.AddEventHandler(item, [Delegate].CreateDelegate(published.EventHandlerType, Me(publication.Topic), fire))
                Next
            Next
            For Each method As MethodInfo In item.GetType().GetMethods()
                For Each subscription As EventSubscriptionAttribute In method.GetCustomAttributes(GetType(EventSubscriptionAttribute), True)
                    Me(subscription.Topic).AddSubscription(item, method)
                Next
            Next
        End Sub

        Friend Sub Unregister(ByVal item As Object)
            For Each topic As EventTopic In _topics.Values
                topic.RemoveSubscriber(item)
            Next
        End Sub
    End Class

End Namespace
