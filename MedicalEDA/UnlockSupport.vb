' Unlocks multimedia modules with run-time keys under an application ID, and relocks them. Unlock
' applies the base keys from LtmmSerialNumber and then the caller's extra keys, both through
' Unlock2, which tries each non-empty key on its own so that a rejected key does not stop the
' rest.
Imports Leadtools.Multimedia.Common

Public Class UnlockSupport
    Private Const SZ_DEFAULTAPPID As String = "LEADTOOLS Multimedia Application"

    ''' <summary>
    ''' ppszExtraKeys and its elements must not be Nothing, because Unlock2 reads their Length
    ''' outside the Try.
    ''' </summary>
    Public Sub Unlock(pszAppID As String, ppszExtraKeys() As String)
        If pszAppID Is Nothing OrElse pszAppID.Length = 0 Then
            pszAppID = SZ_DEFAULTAPPID
        End If
        Unlock2(pszAppID, LtmmSerialNumber.GetBaseKeys())
        Unlock2(pszAppID, ppszExtraKeys)
    End Sub

    Public Sub Unlock2(pszAppID As String, ppszKeys() As String)
        Dim i As Integer = 0
        Do While i < ppszKeys.Length
            Dim pszKey As String = ppszKeys(i)
            If pszKey.Length > 0 Then
                Try
                    MultimediaSupport.UnlockModule(pszKey, LockType.RUN_TIME_KEY, pszAppID)
                Catch ex As Exception

                End Try
            End If
            i = i + 1
        Loop
    End Sub

    Public Sub Lock(pszAppID As String)
        If pszAppID Is Nothing OrElse pszAppID.Length = 0 Then
            pszAppID = SZ_DEFAULTAPPID
        End If
        Try
            MultimediaSupport.LockModules(LockType.RUN_TIME_KEY, pszAppID)
        Catch ex As Exception

        End Try
    End Sub
End Class
