''' <summary>
''' One clipboard-history entry: when it was copied, what kind it is and what it holds.
''' </summary>
Public Class DATA
    Public Enum DataType
        Text
        Image
        File
    End Enum

    Private _DateTime As Date
    Private _Type As DataType
    Private _Data As Object

    ''' <summary>When the entry was copied.</summary>
    Public Property DateTime() As Date
        Get
            Return _DateTime
        End Get
        Set(ByVal value As Date)
            Me._DateTime = value
        End Set
    End Property

    Public Property Type() As DataType
        Get
            Return _Type
        End Get
        Set(ByVal value As DataType)
            Me._Type = value
        End Set
    End Property

    ''' <summary>
    ''' A String for Text, an Image for Image, a Specialized.StringCollection of full file
    ''' paths for File.
    ''' </summary>
    Public Property Data() As Object
        Get
            Return _Data
        End Get
        Set(ByVal value As Object)
            Me._Data = value
        End Set
    End Property
End Class
