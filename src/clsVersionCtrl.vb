''' <summary>
''' Reports whether a version string begins with a supported prefix, for example "V2.3" matching
''' "V2.".
''' </summary>
Public Class clsVersionCtrl

  Private Shared versionSupport() As String = {"V1.", "V2."}

  Public Sub New()

  End Sub

  Public Shared Function SupportVersion(ByVal sv As String) As Boolean

    Dim ret As Boolean = False

    For i As Integer = 0 To versionSupport.Length - 1
      If sv.StartsWith(versionSupport(i)) Then
        ret = True
        Exit For
      End If
    Next
    Return ret

  End Function

End Class
