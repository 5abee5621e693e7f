' Configures a device-side waveform generator by writing one object-dictionary entry per parameter
' through the shared serial agent. A caller fills a Wave_Param and passes it to SetWaveParam, may
' later retune only the frequency, and ResetWave or Cancel set every generator entry back to off
' and zero.
Imports ComLib

Module ModuleWaveGen
    Private agent As ComLib.RS232Agent = ComLib.RS232Agent.Instance
    
    ''' <summary>
    ''' Chooses which signal the generated wave is routed to; Wave2None leaves it unconnected.
    ''' </summary>
    Enum WaveMux As Integer
        Wave2None
        Wave2Theta
        Wave2Vd
        Wave2Vq
        Wave2Id
        Wave2Iq
        Wave2Vel
        Wave2Pos
    End Enum

    Enum WaveType As Integer
        Wave_Off
        Wave_Sine
        Wave_Square
        Wave_Sawtooth
        Wave_Triangular
        Wave_Chirp
        Wave_ChirpUnity
        Wave_ChirpSignum
        Wave_ChirpSignumUnity
        Wave_Noise
    End Enum

    Public Structure Wave_Param
        Public WaveMux As WaveMux
        Public WaveType As WaveType
        Public Amp As Single
        Public Offset As Single
        Public Freq As Single
    End Structure
    
    Sub SetWaveParam(ByVal P As Wave_Param)
        agent.Write(ODList.WaveGen_Mux, P.WaveMux, False)
        agent.Write(ODList.WaveGen_Type, P.WaveType, False)
        agent.Write(ODList.WaveGen_Amp, P.Amp, False)
        agent.Write(ODList.WaveGen_Offset, P.Offset, False)
        agent.Write(ODList.WaveGen_Freq, P.Freq, False)
    End Sub
    
    ''' <summary>
    ''' Writes only the frequency entry, so target, shape, amplitude and offset keep their last
    ''' values.
    ''' </summary>
    Sub SetFreq(ByVal Freq As Single)
        agent.Write(ODList.WaveGen_Freq, Freq, False)
    End Sub
    
    Public Sub ResetWave()
        agent.Write(ODList.WaveGen_Mux, WaveMux.Wave2None, False)
        agent.Write(ODList.WaveGen_Type, WaveType.Wave_Off, False)
        agent.Write(ODList.WaveGen_Amp, 0, False)
        agent.Write(ODList.WaveGen_Offset, 0, False)
        agent.Write(ODList.WaveGen_Freq, 0, False)
    End Sub
    
    ''' <summary>
    ''' Writes zero to the CTW entry first, then clears the generator entries.
    ''' </summary>
    Public Sub Cancel()
        agent.Write(ODList.CTW, 0, False)
        ResetWave()
    End Sub
End Module
