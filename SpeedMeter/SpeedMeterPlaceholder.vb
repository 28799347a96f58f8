''' <summary>
''' An empty public class with no fields, methods or properties.
''' </summary>
Public Class SpeedMeterPlaceholder

End Class
