' Declares the form's state: an agent taken from RS232Agent.Instance, gain and filter arrays,
' status flags and simulated data lists.
Imports ComLib
Partial Public Class TuneVelocity : Inherits Form : Implements IActivate

    Private WithEvents agent As ComLib.RS232Agent = RS232Agent.Instance
    Dim gainIndex As Integer = 0
    ''' <summary>
    ''' In VB, (2) gives three elements, indexes 0 to 2.
    ''' </summary>
    Private VelGain(2) As Gain_Set
    Private Filter(2) As Filter_Type
    Private tbACValue As Integer = 0
    Dim ready As Boolean = False
    Dim running As Boolean = False
    Dim HitRecover As Boolean = False
    ''' <summary>
    ''' Four list slots, each Nothing until a list is assigned.
    ''' </summary>
    Dim SimulateDbData(3) As Collections.Generic.List(Of Single)
    Dim SimulatePhaseData(3) As Collections.Generic.List(Of Single)

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
