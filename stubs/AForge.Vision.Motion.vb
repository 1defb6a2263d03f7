' Stand-in for AForge.Vision.Motion (no registry serves it): Watchman only declares a MotionDetector field.
Namespace AForge.Vision.Motion
    Public Class MotionDetector
    End Class
End Namespace
