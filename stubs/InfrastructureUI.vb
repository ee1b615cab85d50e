' Stand-in for the shell's user interface libraries: smart part infos, the base forms with their
' header and "modified by" labels, and the WIC controls with the properties that the module's
' designers set. Plain stand-ins: the shell's own look is not reproduced.
Namespace TALMEBEX.Infrastructure.Library.UI

    Public Class WindowSmartPartInfo
        Public Property Title As String
    End Class

    Public Class DialogSmartPartInfo : Inherits WindowSmartPartInfo
    End Class

End Namespace

Namespace TALMEBEX.Infrastructure.Layout

    Public Class BaseClass_Simple_Popup : Inherits Form
        Protected Friend WithEvents lblModifiedUser As New Label With {.AutoSize = True}
        Protected Friend WithEvents lblModifiedDate As New Label With {.AutoSize = True}

        Public Sub New()
            Controls.Add(lblModifiedUser)
            Controls.Add(lblModifiedDate)
        End Sub
    End Class

    ''' <summary>
    ''' A borderless form, to be shown inside a workspace, with a header line on top and a hidden
    ''' box that can take the focus.
    ''' </summary>
    Public Class BaseClass_Form : Inherits BaseClass_Simple_Popup
        Private ReadOnly lblHeader As New Label With {.Dock = DockStyle.Top, .Height = 28, .TextAlign = ContentAlignment.MiddleLeft, .Font = New Font("Tahoma", 11.0!, FontStyle.Bold)}
        Protected Friend WithEvents txtFocus As New TextBox With {.Location = New Point(-200, -200)}

        Public Sub New()
            FormBorderStyle = FormBorderStyle.None
            Controls.Add(lblHeader)
            Controls.Add(txtFocus)
        End Sub

        Public Property HeaderText As String
            Get
                Return lblHeader.Text
            End Get
            Set(ByVal value As String)
                lblHeader.Text = value
            End Set
        End Property
    End Class

End Namespace

Namespace TALMEBEX.Infrastructure.Control

    Public Enum AcceptedType
        [String]
    End Enum

    Public Class WICComboBox : Inherits ComboBox
        Public Property AllowNull As Boolean
        Public Property MyActiveList As Object
        Public Property MyList As Object
        Public Property [ReadOnly] As Boolean
        Public Property Type As AcceptedType
    End Class

    Public Class WICDateTimePicker : Inherits DateTimePicker
        Public Enum BindTypes
            FullDateTime
        End Enum

        Public Enum DateTypes
            Normal
        End Enum

        ''' <summary>The picker shows its CustomFormat.</summary>
        Public Sub New()
            Format = DateTimePickerFormat.Custom
        End Sub

        Public Property BindType As BindTypes
        Public Property CanBeNull As Boolean
        Public Property DateAsSaved As DateTimeOffset
        Public Property DateOnly As Date
        Public Property DateType As DateTypes
        Public Property IncompleteDate As Boolean
        Public Property NullableDateAsSaved As DateTimeOffset?
        Public Property Offset As DateTimeOffset
        Public Property [ReadOnly] As Boolean
        Public Property SuppressValidation As Boolean
        Public Property UseTime As Boolean
        Public Property UseUTC As Boolean
        Public Property UsingShortDate As Boolean
    End Class

    Public Class WICDataGridView : Inherits DataGridView
        Public Property AddRowButton As Button
        Public Property RemoveRowButton As Button
        Public Property RowEditing As Integer
        Public Property RowValid As Boolean

        ''' <summary>The shell's grid look is not reproduced; the designers' own styles stand.</summary>
        Public Sub SetGridStyle()
        End Sub

        ''' <summary>Mono leaves empty the cells of a link column that shows the column's text.</summary>
        Protected Overrides Sub OnCellFormatting(ByVal e As DataGridViewCellFormattingEventArgs)
            Dim links As DataGridViewLinkColumn = TryCast(Columns(e.ColumnIndex), DataGridViewLinkColumn)
            If links IsNot Nothing AndAlso links.UseColumnTextForLinkValue Then
                e.Value = links.Text
            End If
            MyBase.OnCellFormatting(e)
        End Sub
    End Class

End Namespace
