' Plays a WAV file through winmm on a background thread, optionally repeating it, and raises
' PlayerStop when playback ends or is stopped. fnPlayEffect stores the file name and repeat count
' in module fields, then starts SoundOut only if PlayStatus is not already set, so one effect
' plays at a time. StopEffect clears PlayStatus so SoundOut quits before the next repeat, and it
' cuts off the sound now playing.
Imports System.Runtime.InteropServices
Imports System.Threading

Public Module DF_SOUND
    Public Delegate Sub PlayerStopEventHandler()
    Public Event PlayerStop As PlayerStopEventHandler

    Private HasSound As Boolean = False
    Private PlayStatus As Boolean = False
    Private CurrentFileName As String = ""
    Private intRepeatCount As Integer = 1
    Private ReadOnly PlayLock As New Object

    Private Const SND_APPLICATION = &H80
    Private Const SND_ASYNC = &H1
    Private Const SND_NOSTOP = &H10
    Private Const SND_FILENAME = &H20000
    Private Const SND_NODEFAULT = &H2

    ''' <summary>
    ''' Returns True only when winmm reports at least one wave output device; otherwise the
    ''' function's default False is returned.
    ''' </summary>
    Private Function IsSoundSupported() As Boolean
        If waveOutGetNumDevs() > 0 Then
            IsSoundSupported = True
        End If
    End Function
    Public Sub fnPlayEffect(ByVal FileName As String, Optional ByVal inRepeatCount As Integer = 1)
        Try
            If Not IO.File.Exists(FileName) Then Exit Sub
            If Not IsSoundSupported() Then Exit Sub
            Dim MS As New Thread(AddressOf SoundOut)
            MS.IsBackground = True : MS.Name = "Effect"
            CurrentFileName = FileName
            intRepeatCount = inRepeatCount
            SyncLock PlayLock
                ' A call made while an effect is still playing starts no new thread.
                If Not PlayStatus Then
                    PlayStatus = True
                    MS.Start()
                End If
            End SyncLock
        Catch ex As Exception
        End Try
    End Sub

    Public Sub StopEffect()
        Try
            If PlayStatus Then
                PlayStatus = False
                ' Passing Nothing asks winmm to stop the sound that is currently playing.
                PlaySound(Nothing, 0)
            End If
            RaiseEvent PlayerStop()
        Catch ex As Exception
        End Try
    End Sub

    Private Declare Function waveOutGetNumDevs Lib "winmm.dll" () As Integer
    Private Declare Function PlaySound Lib "winmm.dll" Alias "sndPlaySoundA" (ByVal lpszName As String, ByVal dwFlags As Integer) As Integer

    Private Sub SoundOut()
        Try
            If IsSoundSupported() Then
                PlayStatus = True
                ' With a repeat count of 3 the file plays three times, unless StopEffect runs
                ' between plays; a count of 0 or less plays nothing but still raises PlayerStop.
                For intNum As Integer = 1 To intRepeatCount
                    If Not PlayStatus Then Exit For
                    ' Without SND_ASYNC each call blocks, so repeats play back to back.
                    PlaySound(CurrentFileName, SND_FILENAME + SND_NODEFAULT)
                Next
            Else
                Beep()
                Beep()
            End If
            RaiseEvent PlayerStop()
            PlayStatus = False
        Catch ex As Exception
        End Try
    End Sub
End Module
