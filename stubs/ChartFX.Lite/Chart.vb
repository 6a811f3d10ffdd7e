Namespace SoftwareFX.ChartFX.Lite
Public Class Chart
Inherits System.Windows.Forms.Control
End Class
End Namespace
