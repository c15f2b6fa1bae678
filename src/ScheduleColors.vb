''' <summary>
''' Holds four shared, read-only background colours: one each for Sunday, Saturday, selected and
''' not-finished entries.
''' </summary>
Public Class ScheduleColors
    Public Shared ReadOnly Sunday As Color = Color.FromArgb(255, 224, 224)
    Public Shared ReadOnly Saturday As Color = Color.FromArgb(224, 224, 255)
    Public Shared ReadOnly Selected As Color = Color.FromArgb(224, 255, 224)
    Public Shared ReadOnly NotFinished As Color = Color.FromArgb(255, 255, 224)
End Class
