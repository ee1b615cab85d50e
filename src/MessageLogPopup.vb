' Popup view that shows one message's XML, re-indented, in a text box. The injected presenter
' links itself back to this view. On load the view calls the presenter's OnViewReady, which sets
' MessageXml and calls BindData. The Close button hands teardown to the presenter.
Imports Microsoft.Practices.CompositeUI.SmartParts
Imports Microsoft.Practices.ObjectBuilder
Imports System.Xml
Imports Infrastructure.Control
Imports TALMEBEX.Infrastructure.Interface
Imports TALMEBEX.Infrastructure.Interface.BusinessEntities
Imports TALMEBEX.Infrastructure.Interface.BusinessEntities.Command
Imports TALMEBEX.SystemWide.EBTMessageLogViewer.Interface.BusinessEntities
Imports TALMEBEX.Infrastructure.Layout

<SmartPart()> _
Partial Public Class MessageLogPopup    ''''''''''''''''''''''''connected smartpart''''''''''''''''''''''''''
    Inherits TALMEBEX.Infrastructure.Layout.BaseClass_Simple_Popup
    Implements IMessageLogPopup

#Region "Local Variables"

    ''' <summary>
    ''' Set through the Presenter property; OnLoad and the close button use it, so it must be set
    ''' before the form loads.
    ''' </summary>
    Private _presenter As MessageLogPopupPresenter = Nothing
    ''' <summary>
    ''' Raw message XML; while Nothing, BindData leaves the text box unchanged.
    ''' </summary>
    Private _cardxml As String
#End Region

#Region "Properties"

    Public WriteOnly Property MessageXml() As String Implements IMessageLogPopup.MessageXml
        Set(ByVal value As String)
            _cardxml = value
        End Set
    End Property
#End Region


#Region "Presenter"

    <CreateNew()> _
    Public WriteOnly Property Presenter() As MessageLogPopupPresenter
        Set(ByVal value As MessageLogPopupPresenter)
            _presenter = value
            ' Back-link so the presenter can push XML into this view and call BindData.
            _presenter.View = Me

        End Set
    End Property

#End Region

#Region "Form events"

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Not a top-level window, so another container can host it.
        Me.TopLevel = False

    End Sub
    ''' <summary>
    ''' Notify the presenter that the view is ready
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)

        ' The XML is bound before the base class raises Load.
        _presenter.OnViewReady()
        MyBase.OnLoad(e)

    End Sub

#End Region

#Region "Methods"

    Public Sub BindData() Implements IMessageLogPopup.BindData
        LoadXML()

    End Sub

    Private Sub LoadXML()
        Try
            If _cardxml IsNot Nothing Then
                'create two variables
                Dim stringWriter As New System.IO.StringWriter()
                Dim xmlTextWriter As New System.Xml.XmlTextWriter(stringWriter)
                'set the format property
                xmlTextWriter.Formatting = System.Xml.Formatting.Indented
                'load the xml
                Dim xmlDoc As New XmlDocument
                ' With no resolver, external DTDs or entities named in the message are not
                ' fetched.
                xmlDoc.XmlResolver = Nothing
                ' Malformed input throws XmlException here, so the text box keeps its old text.
                xmlDoc.LoadXml(_cardxml)
                'use the built in XML writer as its so nice at indenting
                xmlDoc.WriteTo(xmlTextWriter)
                ' Writes buffered output to the StringWriter before its text is read.
                xmlTextWriter.Flush()

                Me.CardXMLValue.Text = stringWriter.ToString()

            End If
        Catch ex As XmlException
            MessageBox.Show("Malformed Xml")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        _presenter.OnCloseView()
    End Sub

#End Region

End Class
