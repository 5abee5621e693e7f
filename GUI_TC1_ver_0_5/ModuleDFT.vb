' Turns a sampled real signal into a one-sided amplitude spectrum, using three direct discrete
' Fourier transforms and one radix-2 fast transform. Each function returns Nothing when cancelling
' is True. Otherwise it returns a jagged array: row 0 holds frequencies spread up to SmplFreq / 2,
' and row 1 holds bin magnitudes scaled by 2 / size, so a sine of amplitude A centred on a bin
' shows a peak of A. Calculate_DFT3 adds a third row of phases. The functions share no state, so
' they can be called in any order.
Imports System.Numerics

Module ModuleDFT
    Public Structure FFTData_Type
        Public Source As String
        Public Freq As Single
        Public Value As List(Of Double)
        Public Precision As UShort
    End Structure

    Public Structure ShowData_Type
        Public Freq As Double()
        Public Abs As Double()
    End Structure

    Public Function Calculate_DFT(ByVal X As Single(), ByVal SmplFreq As Single, ByVal cancelling As Boolean) As Double()()
        If cancelling = True Then Return Nothing

        Dim size As Integer = X.Count 'Size of signal

        Dim a As Double = 2 * Math.PI / size
        Dim Alpha As Numerics.Complex = New Numerics.Complex(Math.Cos(a), Math.Sin(a))

        Dim Alpha_N As Complex() = New Complex(size - 1) {}
        Dim NumberOfSignal As Double = SmplFreq / 2 'SmplFreq / 2 = MaxFreq

        ' Precomputes each power of Alpha once, so the double loop below only looks up a twiddle
        ' instead of calling Pow size squared times.
        For i = 0 To size - 1
            Alpha_N(i) = Numerics.Complex.Pow(Alpha, i)
        Next

        Dim Val_N_K As Complex
        Dim Val_N As Complex() = New Complex(size - 1) {}
        Dim DFT As Double()() = New Double(1)() {}
        For k = 0 To size - 1
            For i = 0 To size - 1
                ' Because Alpha to the power size is 1, the exponent k*i is reduced modulo size to
                ' stay inside the table. It is multiplied as Long so that large sizes cannot
                ' overflow Integer.
                Val_N_K = X(i) * Alpha_N(CInt((CLng(k) * i) Mod size))
                Val_N(k) += Val_N_K
            Next
        Next

        'Start loading Hamornic at N/2 
        DFT(0) = New Double(size / 2 - 1) {}
        DFT(1) = New Double(size / 2 - 1) {}
        ' Bin 0 is skipped, and entry i-1 takes bin i. For example, with size 8 and SmplFreq 1000,
        ' row 0 becomes 125, 250, 375 and 500 and row 1 the magnitudes of bins 1 to 4.
        For i As Integer = 1 To DFT(0).Count
            DFT(0)(i - 1) = Math.Round((NumberOfSignal * (i) / DFT(0).Count), 2) 'Frequency
            DFT(1)(i - 1) = Math.Round(Val_N(i).Magnitude * 2 / (size), 6) 'Magnitude
        Next

        Return DFT
    End Function

    Public Function Calculate_DFT2(ByVal x As Single(), ByVal SmplFreq As Single, ByVal cancelling As Boolean) As Double()()
        If cancelling = True Then Return Nothing

        Dim size As Integer = x.Length 'signal size
        Dim V_k_n_outer As Numerics.Complex() = New Complex(size - 1) {}

        'Calculate DFT
        For k = 0 To size - 1
            V_k_n_outer(k) = 0
            For n = 0 To size - 1
                ' Each twiddle is evaluated directly with Complex.Exp rather than from a table.
                ' Dividing each bin by size right after its sum means the magnitude below only
                ' needs doubling.
                V_k_n_outer(k) += x(n) * Numerics.Complex.Exp(-Numerics.Complex.ImaginaryOne * 2 * Math.PI * (CLng(k) * n) / Convert.ToSingle(size))
            Next

            V_k_n_outer(k) /= size
        Next

        Dim DFT As Double()() = New Double(1)() {}
        Dim NumberOfSignal As Double = SmplFreq / 2 'SmplFreq / 2 = MaxFreq

        DFT(0) = New Double(size / 2 - 1) {}
        DFT(1) = New Double(size / 2 - 1) {}

        For i = 1 To DFT(0).Count
            DFT(0)(i - 1) = Math.Round((NumberOfSignal * i / DFT(0).Count), 2) 'Frequency
            DFT(1)(i - 1) = Math.Round(V_k_n_outer(i).Magnitude * 2, 6) 'Magnitude
        Next


        Return DFT
    End Function

    ''' <summary>
    ''' Returns the same frequency and magnitude rows plus row 2, a phase in radians per bin.
    ''' </summary>
    Public Function Calculate_DFT3(ByVal x As Double(), ByVal SmplFreq As Single, ByVal cancelling As Boolean) As Double()()
        If cancelling = True Then Return Nothing

        Dim size As Integer = x.Count 'Size of signal

        Dim a As Double = -2 * Math.PI / size
        Dim Alpha As Numerics.Complex = New Numerics.Complex(Math.Cos(a), Math.Sin(a))

        Dim Alpha_N As Complex = New Complex(1.0, 0.0)

        Dim V_k_n As Complex() = New Complex(size - 1) {}

        'Calculate DFT
        For k = 0 To size - 1
            Dim Alpha_NK As Complex = New Complex(1.0, 0.0)
            V_k_n(k) = 0
            For n = 0 To size - 1
                V_k_n(k) += x(n) * Alpha_NK
                ' Alpha_N carries Alpha to the power k across outer iterations, and Alpha_NK is
                ' multiplied by it once per sample. The inner sum therefore uses (Alpha^k)^n
                ' without any Pow call.
                Alpha_NK *= Alpha_N
            Next
            Alpha_N *= Alpha
        Next

        Dim NumberOfSignal As Double = SmplFreq / 2 'SmplFreq / 2 = MaxFreq
        Dim DFT As Double()() = New Double(2)() {}

        DFT(0) = New Double(size / 2 - 1) {}
        DFT(1) = New Double(size / 2 - 1) {}

        'Start loading DFT Magnitude and Freq
        DFT(2) = New Double(size / 2 - 1) {}
        ' Unlike the other functions this starts at bin 0, so row 0 begins at 0 (the DC term) and
        ' ends one step below SmplFreq / 2.
        For i As Integer = 0 To DFT(0).Count - 1
            DFT(0)(i) = Math.Round((NumberOfSignal * i / DFT(0).Count), 2) 'Frequency
            DFT(1)(i) = Math.Round(V_k_n(i).Magnitude * 2 / (size), 6) 'Magnitude
            ' Phase is pi minus Atan2 taken with the real part as the first argument, which keeps
            ' the value between 0 and 2 pi.
            DFT(2)(i) = 1 * Math.PI - (Math.Atan2(V_k_n(i).Real, V_k_n(i).Imaginary))
            If DFT(2)(i) < 0 Then DFT(2)(i) += 2 * Math.PI

        Next

        Return DFT
    End Function


    Public Function Calculate_FFT(ByVal x As Double(), ByVal SmplFreq As Single, ByVal cancelling As Boolean) As Double()()
        If cancelling = True Then Return Nothing
        Dim size As Integer = x.Length

        'Sap xep lai cac phan tu
        Dim index As Integer = 1
        ' Reorders x in place into bit-reversed order using a 1-based index. Arrays are
        ' references, so the caller's array is reordered too. For size 8, the only swaps that move
        ' data are x(1) with x(4) and x(3) with x(6).
        For i = 0 To size - 2 ' 2 to n-1
            If i < index Then
                Dim temp1 As Double = x(index - 1)
                x(index - 1) = x(i)
                x(i) = temp1
            End If
            Dim J As Double = size / 2
            Do While J < index
                index -= J
                J /= 2
            Loop
            index += J
        Next

        'Copy du lieu sang Complex (Phan thuc)
        Dim X_temp As Complex() = New Complex(size - 1) {}
        For n = 0 To size - 1
            X_temp(n) = New Complex(x(n), 0)
        Next

        ' The stage count comes from log base 2 of size, so the butterflies below cover the whole
        ' array only when size is a power of two.
        Dim Q As Integer = Math.Log(size, 2) 'N= 2 ^ Q, size = N

        'Transforming N-Dimension vector
        For i = 1 To Q
            ' Stage i combines pairs 2^(i-1) apart inside size / 2^i blocks of 2^i items. The
            ' later item of each pair is weighted by Xoay to the power k-1, where Xoay is e^(-2 pi
            ' i / 2^i).
            Dim SoCachTu1_Q As Integer = Math.Pow(2, i - 1)
            Dim SoDoanChiaNho_Q As Integer = Convert.ToDouble(size) / (Math.Pow(2, i))
            Dim SoCachTu2_Q As Integer = Math.Pow(2, i - 1)
            Dim SoNhom_Q As Integer = Math.Pow(2, i)

            Dim Xoay As Complex = Numerics.Complex.Exp((-Numerics.Complex.ImaginaryOne) * 2 * Math.PI / (Math.Pow(2, i)))

            For J = 1 To SoDoanChiaNho_Q
                For k = 1 To SoCachTu2_Q
                    Dim Vi_tri_q As Integer = (J - 1) * SoNhom_Q + k
                    Dim Vi_tri_tu_sau__q As Integer = Vi_tri_q + SoCachTu1_Q

                    Dim Y_Q As Complex = X_temp(Vi_tri_q - 1)
                    Dim Alpha_Q As Complex = X_temp(Vi_tri_tu_sau__q - 1) * Numerics.Complex.Pow(Xoay, k - 1)

                    X_temp(Vi_tri_q - 1) = Y_Q + Alpha_Q
                    X_temp(Vi_tri_tu_sau__q - 1) = Y_Q - Alpha_Q
                Next
            Next

        Next

        ' Dividing by size here and doubling below gives the same one-sided scaling as the DFT
        ' functions. Unlike them, these results are not rounded.
        For i = 0 To size - 1
            X_temp(i) /= Convert.ToDouble(size)
        Next    'Dong nhay A(t) = 2A(f) ===> A(f) = A(f) / 2


        Dim FFT As Double()() = New Double(1)() {}
        Dim NumberOfSignal As Double = SmplFreq / 2 'SmplFreq / 2 = MaxFreq

        FFT(0) = New Double(size / 2 - 1) {}
        FFT(1) = New Double(size / 2 - 1) {}

        For i = 1 To FFT(0).Count
            FFT(0)(i - 1) = (NumberOfSignal * i / FFT(0).Count) 'Frequency
            FFT(1)(i - 1) = X_temp(i).Magnitude * 2 'Magnitude
        Next

        Return FFT
    End Function

End Module
