Module FFTfunctions
    '    Discrete Fourier Transform Program

    '   Description
    '1.1The basic procedure FFT will transform a one-dimensional complex array in the place ofits input. It is based on the Cooley-Tukey algorithm. The input parameters are
    'YARFFT =The address of the  input array 
    'Nn = Npoints = the length of the array, which must be a power of two.
    'Iflag = See subroutine BFFT, which is called by FFT, for the use of this.

    'Only the first FFTN elements of DatArr are transformed.
    'The rest of DatArr is not altered.
    'The transform values are returned in place ofthe input values in DatArr(l : FFTN).

    Public Sub BFFT(ByRef YAR() As Object, ByRef Nn As Int16, ByRef Iflag As Int16)
        'sgnl will set up a complex array. The transform will be put back into
        'the array Data(1 : 2*Nn).   The FFT of the input data will be placed in data(1:2*nn)
        'every other location contains a real part, and every other location contains the imaginary part of the transformed data.
        ' the increment of the inner do-loop, which executes the transform at one stage.
        Dim Iseed As Int16
        Dim Iguy, J, L, M As Int16
        Dim IZ, nt, Istp As Int16
        Dim Nsh As Int16
        Dim wsinr, wr, wi, theta, wpr, wpi, wt, Jstp As Double


        ''set up index for input

        ''set up factors for rotor arm

        'initially, it will run only once for Nn=2,
        'then it will run twice for Nn=4,
        'then it will run four times for Nn=8.. and so it goes.

        'data = input array with 2*nn elements, where the odd elements hold the real part, and the even elements hold the imaginary parts of the data.
        Nsh = 2 * Nn
        IZ = 1         'start the index at 1, to perform the fft and swap operation only once.
        For Iseed = 1 To Nsh Step 2  'NS = 1 ; 2*n
            ' Swap only when IZ > Iseed, so each pair is exchanged once; swapping again when the
            ' loop reaches the partner would undo it. Both indices are odd (real slots) and +1 is
            ' the imaginary slot.
            If IZ > Iseed Then Call swap2(YAR(IZ), YAR(Iseed)) : Call swap2(YAR(IZ + 1), YAR(Iseed + 1))

            'SREV(J,Index array,NS,DatArr) Pointer IZ to DatArr
            'BIT REVERSAL CALL
            nt = Nsh / 2
            ' Steps IZ to the next bit-reversed slot by clearing leading set bits and setting the
            ' first clear one. Example Nn=8 (Nsh=16): IZ runs 1, 9, 5, 13, 3.
            Do
                If nt < 2 Or IZ <= nt Then Exit Do
                IZ = IZ - nt
                nt = nt / 2
            Loop
            IZ = IZ + nt
        Next Iseed

        ''set up factors for rotor arm
        L = 2
        Do
            ' L doubles each stage (2, 4, 8 ... slots), so there are log2(Nn) stages.
            If Nsh <= L Then Exit Do
            'DO IT FOR N=4, and N=8
            'DO 3 FOR N= 128
            Istp = 2 * L

            ' Iflag is 1 from FFT and -1 from IFFT and only flips the sign of theta. L counts
            ' slots, so theta is 2*pi over the butterfly size in points: L=2 gives pi, L=4 gives
            ' pi/2.
            theta = 6.28318530717959 / (Iflag * L)  'change sign in this line and the sgnl will be reversed.
            wsinr = Math.Sin(0.5 * theta)
            wpr = -2.0 * wsinr * wsinr
            wpi = Math.Sin(theta)
            wr = 1.0
            wi = 0.0

            For M = 1 To L Step 2       'for m=1 to 3
                ''m = pointer in the sine fcn array
                For Iguy = M To Nsh Step Istp       'for iguy = 1 to 2*4 (2*n) by 8 so this runs once.

                    ''i = m = (1,3, 5... to 15)
                    'iguy = pointer in Dataarr

                    J = Iguy + L                     'j = iguy + n, 

                    wt = wr * YAR(J) - wi * YAR(J + 1)          's = 2*dble(w)*r + butterfly * i  (r= data array, w = arc for a given n)
                    wsinr = wr * YAR(J + 1) + wi * YAR(J)

                    ' YAR(J) must be written before YAR(Iguy), because both new values use the old
                    ' YAR(Iguy).
                    YAR(J) = YAR(Iguy) - wt
                    YAR(J + 1) = YAR(Iguy + 1) - wsinr

                    YAR(Iguy) = YAR(Iguy) + wt
                    YAR(Iguy + 1) = YAR(Iguy + 1) + wsinr

                Next Iguy


                ' The wi update needs the old wr.
                Jstp = wr
                ' Recurrence: wpr is cos(theta)-1 and wpi is sin(theta), so each pass turns w by
                ' theta by adding small increments to it.
                wr = wr * wpr - wi * wpi + wr
                wi = wi * wpr + Jstp * wpi + wi
            Next M
            L = Istp
        Loop
    End Sub

    Public Sub BFFT2(ByRef YAR() As Object, ByRef NX As Int16, ByRef NY As Int16, ByRef Iflag As Int16)
        Dim Iseed, Iguy, MYSTEP, J, L As Int16
        Dim M, NT, Istp As Int16
        Dim Nsh As Int16
        Dim wr, wi, wpr, wpi As Double

        Dim AR(2) As Object
        AR(1) = CType(NX, Int16)
        AR(2) = CType(NY, Int16)

        Dim ar1, N2p, N4, N4p, JP, jj As Int16
        Dim arg, NREM, T, Tr, S As Double
        Dim I1R, I1, NRP, NRPI As Int16

        ' Counts complex points, not slots.
        Nsh = CType(AR(1) * AR(2), Int16)
        N2p = 1
        ' Pass 1 runs along X, pass 2 along Y. N2p is the product of sizes already done, MYSTEP
        ' the slot distance between neighbours along this dimension, JP the slot count. Example
        ' NX=4, NY=8: pass 1 MYSTEP=2, N4p=8, JP=64; pass 2 MYSTEP=8, N4p=64, JP=64.
        For M = 1 To 2 Step 1      ' m = 1; 2 i.e. do this for both X and Y
            N4 = CType(AR(M), Int16)      ' N4 = NX (first time through), then N4 = NY 
            NREM = Nsh / (N4 * N2p)
            MYSTEP = 2 * N2p
            N4p = MYSTEP * N4
            JP = N4p * NREM
            J = 1
            For Iguy = 1 To N4p Step MYSTEP
                ' Same once-only swap as in BFFT. Iseed walks the slots inside one element step
                ' and NT repeats it for every later block of N4p slots.
                If Iguy < J Then
                    '---------********SWAP OPERATION**********--------
                    For Iseed = Iguy To Iguy + MYSTEP - 2 Step 2
                        For NT = Iseed To JP Step N4p
                            ar1 = NT + 1
                            jj = J + NT - Iguy
                            Call swap2(YAR(NT), YAR(jj)) 'a one dim swap
                            Call swap2(YAR(ar1), YAR(jj + 1)) 'a one dim swap
                        Next NT
                    Next Iseed
                End If

                '--------******BIT REVERSAL CALL******----------------------
                'BIT REVERSES J PT IN INDEXARR ARRAY AS WELL AS DATARR
                T = CType(N4p / 2, Double)
                ' Same bit-reversal step as in BFFT, counted in units of MYSTEP.
                Do
                    If T < MYSTEP Or J <= T Then Exit Do
                    J = J - T
                    T = T / 2
                Loop
                J = CType(J + T, Int16)
            Next Iguy

            Istp = MYSTEP
            Do
                If Istp >= N4p Then Exit Do
                L = CType(2 * Istp, Int16)

                ' L/MYSTEP is the butterfly size in points along this dimension, so arg equals
                ' theta in BFFT.
                arg = (Iflag * 6.28318530717959) / (L / MYSTEP)
                wpr = -2.0 * Math.Sin(0.5 * arg) ^ 2
                wpi = Math.Sin(arg)
                wr = 1.0
                wi = 0.0
                For NT = 1 To Istp Step MYSTEP
                    For Iseed = NT To NT + MYSTEP - 2 Step 2
                        For Iguy = Iseed To JP Step L
                            I1R = Iguy
                            NRP = I1R + Istp
                            NRPI = NRP + 1
                            I1 = I1R + 1

                            Tr = wr * YAR(NRP) - wi * YAR(NRPI)       ' NRP -> pointer for the real part of YAR
                            S = CType(wr * YAR(NRPI) + wi * YAR(NRP), Double)

                            YAR(NRP) = YAR(I1R) - Tr
                            YAR(NRPI) = YAR(I1) - S

                            YAR(I1R) = YAR(I1R) + Tr
                            YAR(I1) = YAR(I1) + S
                        Next Iguy
                    Next Iseed
                    ' T holds the old wr for the wi update.
                    T = wr
                    wr = wr * wpr - wi * wpi + wr
                    wi = wi * wpr + T * wpi + wi
                Next NT
                Istp = L
            Loop
            N2p = N4 * N2p
        Next M
    End Sub
    '1.2 FFT2 program is a basic 2d FFT ofa double-precision complex array in place. The parameters are:
    'YAR = The address of first element of the input array
    'NX,  NY =  The size of the transform in the X, Y direction.
    ' They must be equal 2^m integers.


    Public Sub FFT(ByRef YAR() As ProMathLib.complex, ByRef Nn As Int16)
        Dim X As Double
        Dim Ilup, Iseed, Nsig As Int16

        Nsig = 2 * Nn
        Dim Data(Nsig) As Object
        Const M = 10                           ' Replace 10 by log2(2*N) in FFT-program A6.2
        X = M

        If Math.Abs(X - Int(X)) > 0.01 Then
            MsgBox("ARRAY DIMENSION SHOULD BE 2^M")
            Exit Sub
        End If

        ' Interleave into the 1-based layout BFFT expects: real at odd slot, imaginary at the next
        ' one.
        For Ilup = 1 To Nn
            Iseed = 2 * Ilup - 1
            Data(Iseed) = YAR(Ilup).X
            Data(Iseed + 1) = YAR(Ilup).Y
        Next Ilup

        BFFT(Data, Nn, 1)

        For Ilup = 1 To Nn
            Iseed = 2 * Ilup - 1
            YAR(Ilup).X = Data(Iseed)
            YAR(Ilup).Y = Data(Iseed + 1)

        Next Ilup

    End Sub

    Public Sub FFT2(ByRef YAR(,) As ProMathLib.complex, ByRef NX As Int16, ByRef NY As Int16)

        Dim Iseed, J, Nsig, NSY, I1 As Int16
        Dim Ym As Double
        Ym = Math.Log(NX) / Math.Log(2)  ' Compute integer M for NX
        'N=2^M
        If Math.Abs(Ym - Int(Ym)) > 0.01 Then
            MsgBox("ARRAY DIMENSION SHOULD BE 2^M")
            Exit Sub
        End If

        Nsig = 2 * NX
        NSY = Nsig * NY
        ' Slot 0 stays unused. 2*NX*NY must fit in Int16.
        Dim Data(NSY) As Object
        For J = 1 To NY
            For Iseed = 1 To NX
                ' X runs fastest: element (Iseed, J) sits at slot 2*Iseed-1 + 2*NX*(J-1). Example
                ' NX=4: (2,3) goes to slots 19 and 20. BFFT2 expects this layout.
                I1 = CType(2 * Iseed - 1 + (J - 1) * Nsig, Int16)
                Data(I1) = YAR(Iseed, J).X
                Data(I1 + 1) = YAR(Iseed, J).Y
            Next Iseed
        Next J

        BFFT2(Data, NX, NY, 1)

        For J = 1 To NY
            For Iseed = 1 To NX
                I1 = CType(2 * Iseed - 1 + (J - 1) * Nsig, Int16)

                YAR(Iseed, J).X = Data(I1)
                YAR(Iseed, J).Y = Data(I1 + 1)

            Next Iseed
        Next J

    End Sub
    '1.3  Shift in space by FFTSHIFT. It shifts temporal or spatial data so that zero is z=-|_M/2_|inplaceatsignal position z.

    Public Sub FFTSHIFT(ByRef YAR() As ProMathLib.complex, ByRef Nn As Int16)
        Dim X As Double
        Dim Ilup, IHold As Int16
        Dim DPHOLD, DPI As Double
        Dim M As Int16
        X = Math.Log(Nn) / Math.Log(2)    ' Compute integer M for NX
        'N=2^M
        If Math.Abs(X - Int(X)) > 0.01 Then
            MsgBox("ARRAY DIMENSION SHOULD BE 2^M")
            Exit Sub
        End If

        ' Element i trades places with i+M. Example Nn=8: 1..4 swap with 5..8, so a second call
        ' restores the order. For Nn=1, M is 0 and nothing moves.
        M = Int(Nn / 2 + 0.1)

        For Ilup = 1 To M
            IHold = Ilup + M
            DPHOLD = YAR(IHold).X
            DPI = YAR(IHold).Y
            YAR(IHold).X = YAR(Ilup).X
            YAR(IHold).Y = YAR(Ilup).Y
            YAR(Ilup).X = DPHOLD
            YAR(Ilup).Y = DPI
        Next Ilup

    End Sub


    Public Sub IFFT(ByRef YAR() As ProMathLib.complex, ByRef Nn As Int16)
        Dim Ilup, Iseed, Nsig As Int16

        Nsig = 2 * Nn
        Dim Data(Nsig) As Object
        For Ilup = 1 To Nn
            Iseed = 2 * Ilup - 1
            Data(Iseed) = YAR(Ilup).X
            Data(Iseed + 1) = YAR(Ilup).Y
        Next Ilup
        BFFT(Data, Nn, -1)

        For Ilup = 1 To Nn
            Iseed = 2 * Ilup - 1
            ' Dividing by Nn makes IFFT undo FFT.
            YAR(Ilup).X = Data(Iseed) / Nn
            YAR(Ilup).Y = Data(Iseed + 1) / Nn

        Next Ilup
    End Sub

    Public Sub IFFT2(ByRef YAR(,) As ProMathLib.complex, ByRef NX As Int16, ByRef NY As Int16)

        Dim Iseed, J, Nsig, NSY, I1 As Int16
        Dim Ym, arr As Double
        Ym = (Math.Log(NX) / Math.Log(2))  ' Compute integer M for NX
        'N=2^M
        If Math.Abs(Ym - Int(Ym)) > 0.01 Then
            MsgBox("ARRAY DIMENSION SHOULD BE 2^M")
            Exit Sub
        End If

        Nsig = 2 * NX
        NSY = Nsig * NY
        Dim Data(NSY) As Object
        For J = 1 To NY
            For Iseed = 1 To NX
                I1 = CType(2 * Iseed - 1 + (J - 1) * Nsig, Int16)
                Data(I1) = YAR(Iseed, J).X
                Data(I1 + 1) = YAR(Iseed, J).Y
            Next Iseed
        Next J

        BFFT2(Data, NX, NY, -1)

        ' The 2D inverse is scaled by the total point count.
        arr = CType(NX * NY, Double)

        For J = 1 To NY
            For Iseed = 1 To NX
                I1 = CType(2 * Iseed - 1 + (J - 1) * Nsig, Int16)

                YAR(Iseed, J).X = Data(I1) / arr
                YAR(Iseed, J).Y = Data(I1 + 1) / arr

            Next Iseed
        Next J

    End Sub

    Public Sub swap2(ByRef X As Double, ByRef Y As Double)     'this swaps two values of two variables and returns the swapped values.
        Dim temp As Double

        temp = X
        X = Y
        Y = temp
    End Sub
End Module
