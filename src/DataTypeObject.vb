''' <summary>
''' What a screen cell holds: its size, justification, colour, whether it shows text or live data,
''' the data path and the text. A new object is an empty, gold Sml cell that is neither
''' text nor data.
''' </summary>
Public Class DataTypeObject

    ''' <summary>
    ''' Saved and exported as the value + 1.
    ''' </summary>
    Public Enum Size
        Sml = 0
        MedSml = 1
        MedLg = 2
        Lg = 3
    End Enum

    Public Enum DataTypes
        None
        Data
        Text
    End Enum

    Public Enum Justification
        Left = 0
        Center = 1
        Right = 2
    End Enum

    Public Color As Color = Color.Gold
    Public DataType As DataTypes
    Public isInitialized As Boolean
    Public ObjectSize As Size = Size.Sml
    Public Text As String = ""
    Public TextJustification As Justification
    Public ReadData As String = ""
    ''' <summary>
    ''' 1 shows the measurement units, 0 does not.
    ''' </summary>
    Public ShowUnits As Integer

End Class
