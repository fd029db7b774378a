''' <summary>
''' Measures elapsed time between labeled checkpoints. The constructor records a "*Create" point,
''' and fnSetPoint appends further timestamps in call order. fnGetReportText and
''' fnGetTotalMilliseconds each append an "END" point before reading the list, so every call to them
''' adds another entry. fnGetMilliseconds is a separate lap timer that keeps its own last-read time.
''' </summary>
Public Class DF_TESTER
    Private Structure stStopPoint
        Public strMemo As String
        Public dtTimePoint As DateTime
    End Structure

    Private arlStopPoint As New ArrayList
    Private dtTimeCurrent As DateTime
    Public Sub New()
        Dim stMy As New stStopPoint
        stMy.strMemo = "*Create"
        stMy.dtTimePoint = Now
        dtTimeCurrent = Now
        arlStopPoint.Add(stMy)
    End Sub
    Public Sub fnSetPoint(ByVal strMemo As String)
        Try
            Dim stMy As New stStopPoint
            stMy.strMemo = strMemo
            stMy.dtTimePoint = Now
            arlStopPoint.Add(stMy)
        Catch ex As Exception
            Throw New Exception("DF_TESTER:fnSetPoint" & ex.Message & vbCrLf, ex)
        Finally
        End Try
    End Sub
    Public Sub fnShowReport()
        MsgBox(fnGetReportText(), MsgBoxStyle.Information)
    End Sub
    Public Function fnGetReportText() As String
        ' The END point gives the last interval and the total their closing time.
        fnSetPoint("END")
        Dim strMSG As String = ""
        Try
            Dim stOld, stNew As stStopPoint
            For intNum As Integer = 0 To arlStopPoint.Count - 1
                ' The first entry is paired with itself and is printed as the start line, with no
                ' duration.
                If intNum = 0 Then
                    stOld = arlStopPoint(0)
                Else
                    stOld = arlStopPoint(intNum - 1)
                End If
                stNew = arlStopPoint(intNum)

                If intNum = 0 Then
                    strMSG &= stNew.strMemo & ":" & stNew.dtTimePoint.ToLongTimeString & vbTab & "//걸린시간(밀리초):Start" & vbCrLf
                Else
                    ' Each later line shows the time since the previous point; for example, points
                    ' at 10:00:00.000 and 10:00:00.250 give 250.
                    strMSG &= ":" & stNew.strMemo & ":" & stNew.dtTimePoint.ToLongTimeString _
                    & vbTab & "//걸린시간(밀리초):" & stNew.dtTimePoint.Subtract(stOld.dtTimePoint).TotalMilliseconds & vbCrLf
                End If

            Next
            ' The total runs from the first point to the last; it is always printed here, because
            ' the END point makes the count at least two.
            If arlStopPoint.Count > 1 Then
                stOld = arlStopPoint(0)
                stNew = arlStopPoint(arlStopPoint.Count - 1)
                strMSG &= vbCrLf & "**총시간(밀리초):" & stNew.dtTimePoint.Subtract(stOld.dtTimePoint).TotalMilliseconds & vbCrLf
            End If

        Catch ex As Exception
            Throw New Exception("DF_TESTER:fnShowReport" & ex.Message & vbCrLf, ex)
        Finally
        End Try
        Return strMSG
    End Function

    Public Function fnGetTotalMilliseconds() As Double
        fnSetPoint("END")
        Try
            Dim stOld, stNew As stStopPoint
            If arlStopPoint.Count > 1 Then
                stOld = arlStopPoint(0)
                stNew = arlStopPoint(arlStopPoint.Count - 1)
                Return stNew.dtTimePoint.Subtract(stOld.dtTimePoint).TotalMilliseconds
            End If
        Catch ex As Exception
            Throw New Exception("DF_TESTER:fnGetTotalMilliseconds" & ex.Message & vbCrLf, ex)
        Finally
        End Try
    End Function
    Public Function fnGetMilliseconds() As Double
        ' Measures from construction or from the previous call, then resets the mark.
        Dim dblResult As Double = Now.Subtract(dtTimeCurrent).TotalMilliseconds
        dtTimeCurrent = Now
        Return dblResult
    End Function
End Class
