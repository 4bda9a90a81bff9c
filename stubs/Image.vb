' Stand-in for UiPath.Core.Image, the type of the workflow's Screenshot variable, whose package no
' registry serves here. A screen capture needs a screen, so this image is a blank placeholder
' picture: a white PNG of one pixel.
Namespace UiPath.Core

    Public Class Image

        Private Shared ReadOnly blankPng As Byte() = Convert.FromBase64String("iVBORw0KGgoAAAANSUhEUgAAAAEAAAABCAAAAAA6fptVAAAACklEQVR42mP4DwABAQEAHLCMmQAAAABJRU5ErkJggg==")

        Public Sub Save(path As String)
            IO.File.WriteAllBytes(path, blankPng)
        End Sub

    End Class

End Namespace
