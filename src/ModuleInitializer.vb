' Loads the module by adding a child WorkItem, controlled by ModuleController, under the injected
' root WorkItem and running that controller at once.
Imports Microsoft.Practices.ObjectBuilder
Imports Microsoft.Practices.CompositeUI
Imports TALMEBEX.Infrastructure.Interface

Public Class ModuleInitializer : Inherits ModuleInit

    Private _rootWorkItem As WorkItem
    ''' <summary>
    ''' ObjectBuilder builds the initializer through this constructor and supplies the root WorkItem
    ''' as a service dependency.
    ''' </summary>
    <InjectionConstructor()> _
    Public Sub New(<ServiceDependency()> ByVal rootWorkItem As WorkItem)
        _rootWorkItem = rootWorkItem
    End Sub

    Public Overrides Sub Load()
        MyBase.Load()
        Dim workItem As ControlledWorkItem(Of ModuleController)
        workItem = _rootWorkItem.WorkItems.AddNew(Of ControlledWorkItem(Of ModuleController))()
        workItem.Controller.Run()


    End Sub
End Class
