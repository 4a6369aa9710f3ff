''' <summary>
''' Carries one named data series with its display label, a single Value, X and Y axis titles and a
''' list of XY points. Every property passes straight through to a Protected field, so derived
''' classes can read or replace the state without the accessors. Points starts as an empty list, so
''' it can be appended to at once. Assigning Points swaps the list reference rather than copying it.
''' </summary>
Public Class BlastProperties
    Protected _Name, _XTitle, _YTitle As String
    Protected _Points As New List(Of XY)
    Protected _Value As Double
    Protected _DisplayName As String

    Public Structure XY
        Public X As Double
        Public Y As Double
    End Structure

    Public Property DisplayName As String
        Get
            Return _DisplayName
        End Get
        Set(value As String)
            _DisplayName = value
        End Set
    End Property

    Public Property Value As Double
        Get
            Return _Value
        End Get
        Set(value As Double)
            _Value = value
        End Set
    End Property

    Public Property Name As String
        Get
            Return _Name
        End Get
        Set(value As String)
            _Name = value
        End Set
    End Property

    Public Property XTitle As String
        Get
            Return _XTitle
        End Get
        Set(value As String)
            _XTitle = value
        End Set
    End Property

    Public Property YTitle As String
        Get
            Return _YTitle
        End Get
        Set(value As String)
            _YTitle = value
        End Set
    End Property

    Public Property Points As List(Of XY)
        Get
            Return _Points
        End Get
        Set(value As List(Of XY))
            _Points = value
        End Set
    End Property
End Class
