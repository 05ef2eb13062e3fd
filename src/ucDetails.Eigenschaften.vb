' Gives callers access to the control's state: a reload flag shared by every ucDetails instance,
' the save and cancel buttons, and the row being edited.
Partial Public Class ucDetails
    Inherits System.Windows.Forms.UserControl

#Region "Variabledefinitionen"

    ''' <summary>
    ''' Because the property is Shared, its backing field m_NeuLaden is also Shared, so setting it
    ''' through one instance changes it for all.
    ''' </summary>
    Public Shared Property NeuLaden As Boolean
        Get
            Return m_NeuLaden
        End Get
        Set(value As Boolean)
            m_NeuLaden = value
        End Set
    End Property

#End Region

#Region "CMDs"

    ''' <summary>
    ''' OK Button
    ''' </summary>
    Public ReadOnly Property OKButton() As System.Windows.Forms.Button
        Get
            Return Me.cmdSave
        End Get
    End Property

    ''' <summary>
    ''' CancelButton
    ''' </summary>
    Public ReadOnly Property CancelButton() As System.Windows.Forms.Button
        Get
            Return Me.cmdCancel
        End Get
    End Property

    ''' <summary>
    ''' Zugriff auf die aktuell editierbare Row
    ''' </summary>
    Public ReadOnly Property NewRow() As System.Data.DataRow
        Get
            ' DataRow is a reference type, so a caller that changes this row changes the same row
            ' the control holds.
            Return m_Row
        End Get
    End Property

#End Region

End Class
