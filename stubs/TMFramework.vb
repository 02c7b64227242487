' Stand-in for the outside library Agilent.TMFramework (waveform and statistics classes), which no
' registry serves: only the members that WindowsApp calls, generating real samples and a real RMS.
Namespace Agilent.TMFramework

    Public Enum FunctionType
        Square
        Ramp
        Triangle
        Sine
        Cosine
        Pulse
    End Enum

    Public Class FunctionWaveformGenerator

        ' One period of unit amplitude, sampled at this many evenly spaced points.
        Private Const Points As Integer = 1000
        ' The part of the period for which a pulse is high.
        Private Const DutyCycle As Double = 0.25

        Public Property FunctionType As FunctionType = FunctionType.Sine

        Public Function GenerateYData() As Double()
            Dim data(Points - 1) As Double
            For i As Integer = 0 To Points - 1
                Dim phase As Double = i / Points
                Select Case FunctionType
                    Case FunctionType.Square
                        data(i) = If(phase < 0.5, 1.0, -1.0)
                    Case FunctionType.Ramp
                        data(i) = 2 * phase - 1
                    Case FunctionType.Triangle
                        data(i) = 1 - 4 * Math.Abs(phase - 0.5)
                    Case FunctionType.Sine
                        data(i) = Math.Sin(2 * Math.PI * phase)
                    Case FunctionType.Cosine
                        data(i) = Math.Cos(2 * Math.PI * phase)
                    Case FunctionType.Pulse
                        data(i) = If(phase < DutyCycle, 1.0, 0.0)
                End Select
            Next
            Return data
        End Function

    End Class

End Namespace

Namespace Agilent.TMFramework.DataAnalysis

    Public Class Statistics

        Public Shared Function RMS(ByVal data As Double()) As Double
            Dim sum As Double = 0.0
            For Each value As Double In data
                sum += value * value
            Next
            Return Math.Sqrt(sum / data.Length)
        End Function

    End Class

End Namespace
