' Stand-in for the vendor's common library iClassLibrary (outside library, not available here):
' the text buffers that a screen fills for the screen it opens with icom_Win.ScreenOpen.
Option Strict On

Public Module icom_Buf
    Public fBUF1 As String = ""
    Public fBUF2 As String = ""
End Module
