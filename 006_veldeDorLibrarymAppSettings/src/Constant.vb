' Holds two shared process-wide values: a cached check for whether the code runs inside the devenv
' process, and a settable crypto password.
Imports System.Diagnostics.Process

Public Module Constant

    Private _IsInDesignMode As TriState = TriState.UseDefault
    Public Function IsInDesignMode() As Boolean

        ' Detected once and cached; if the process name cannot be read it stays empty and the
        ' result is False.
        If _IsInDesignMode = TriState.UseDefault Then
            Dim ProcessName As String = String.Empty
            Try
                ProcessName = GetCurrentProcess.ProcessName.ToLower
            Catch
            End Try

            If ProcessName.Contains("devenv") Then
                _IsInDesignMode = TriState.True
            Else
                _IsInDesignMode = TriState.False
            End If
        End If

        Return _IsInDesignMode = TriState.True
    End Function

    Private _CryptoPassword As String = "<crypto-password>"
    Public Property CryptoPassword As String
        Get
            Return _CryptoPassword
        End Get
        Set(ByVal value As String)
            _CryptoPassword = value
        End Set
    End Property

End Module
