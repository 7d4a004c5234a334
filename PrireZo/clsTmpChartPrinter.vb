''' <summary>
''' An empty class whose constructor only calls the base Object constructor.
''' </summary>
Public Class clsTmpChartPrinter

    Public Sub New()
        MyBase.New()
    End Sub
End Class
