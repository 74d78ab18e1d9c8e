''' <summary>
''' The running Main, assigned by its Load handler; the other forms reach the settings, images and
''' web helpers through it.
''' </summary>
Public Module Globals
    Public MainForm As Main
End Module
