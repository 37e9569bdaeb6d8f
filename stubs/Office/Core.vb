' Stand-in for the shared Office types (Microsoft.Office.Core) that PowerPoint and Word take and
' return: the enums the program names, and the text frame whose font size a shape keeps.
' Enum values are those of Office.

Namespace Microsoft.Office.Core

    Public Enum MsoTriState
        msoTrue = -1
        msoFalse = 0
        msoTriStateMixed = -2
    End Enum

    Public Enum MsoTextOrientation
        msoTextOrientationHorizontal = 1
    End Enum

    ' Any number is taken as a shape type; 103 is the wave, the default of the userShape setting.
    Public Enum MsoAutoShapeType
        msoShapeWave = 103
    End Enum

    Public Class TextFrame2
        Public ReadOnly Property TextRange As New TextRange2()
    End Class

    Public Class TextRange2
        Public ReadOnly Property Font As New Font2()
    End Class

    Public Class Font2
        ' In points; 18 is the size of a new label.
        Public Property Size As Single = 18
    End Class

End Namespace
