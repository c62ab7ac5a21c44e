Public NotInheritable Class MersenneTwister

    ' Period = size of the state vector, Offset = middle word used by the recurrence
    Private Const Offset As Integer = 397, Period As Integer = 624
    Private state(Period - 1) As ULong                                                  ' State vector
    Private index As Integer = Period + 1                                               ' Period + 1 means not seeded yet

    ' Instantiation of the algorithm with a SEED with Default values
    Public Sub New()
        Seed(New ULong() {&H123, &H234, &H345, &H456})
    End Sub

    ' Instantiation of the algorithm with a normal SEED 
    Public Sub New(ByVal value As ULong)
        Seed(value)
    End Sub

    ' Instantiation of the algorithm with an array of SEEDs
    Public Sub New(ByVal keys() As ULong)
        Seed(keys)
    End Sub

    ' Initialization with normal SEED
    Public Sub Seed(ByVal value As ULong)

        ' Set the first element of the state vector
        state(0) = value And 4294967295UL
        ' On exit the loop leaves index = Period, so the next NextRaw regenerates the vector
        ' without reseeding.
        index = 1

        Do While index < Period
            Dim indexValue As ULong = Convert.ToUInt64(index)
            ' Operands stay below 2^32 and the multiplier below 2^31, so the ULong product fits
            ' before masking. From state(0) = 1: (1 Xor 0) * 1812433253 + 1 = 1812433254.
            state(index) = 1812433253UL * (state(index - 1) Xor state(index - 1) >> 30) + indexValue

            ' Keeps each element within 32 bits
            state(index) = state(index) And 4294967295UL
            Math.Max(Threading.Interlocked.Increment(index), index - 1)

        Loop

    End Sub

    ' Initialization with array of SEEDS
    Public Sub Seed(ByVal keys() As ULong)

        Dim i As Integer, j As Integer, k As Integer

        ' initialize first
        Seed(19650218UL)
        i = 1 : j = 0
        ' k = max(Period, keys.Length), so every key and every state word is mixed at least once.
        ' An empty array throws IndexOutOfRangeException at keys(j).
        k = If(Period > keys.Length, Period, keys.Length)

        ' first loop over the state vector
        Do While (k <> 0)
            Dim jValue As ULong = Convert.ToUInt64(j)
            state(i) = (state(i) Xor (state(i - 1) Xor state(i - 1) >> 30) * 1664525UL) + keys(j) + jValue
            state(i) = state(i) And 4294967295UL
            Math.Max(Threading.Interlocked.Increment(i), i - 1)
            Math.Max(Threading.Interlocked.Increment(j), j - 1)

            If (i >= Period) Then
                state(0) = state(Period - 1)
                i = 1
            End If

            If (j >= keys.Length) Then
                j = 0
            End If

            Math.Max(Threading.Interlocked.Decrement(k), k + 1)
        Loop

        ' rest of the loop
        k = Period - 1

        Do While k <> 0
            Dim iValue As ULong = Convert.ToUInt64(i)
            state(i) = (state(i) Xor (state(i - 1) Xor state(i - 1) >> 30) * 1566083941UL) - iValue
            state(i) = state(i) And 4294967295UL
            Math.Max(Threading.Interlocked.Increment(i), i - 1)

            If i >= Period Then
                state(0) = state(Period - 1)
                i = 1
            End If

            Math.Max(Threading.Interlocked.Decrement(k), k + 1)
        Loop

        ' Setting only the top bit guarantees a non-zero state whatever the keys.
        state(0) = 2147483648UL
    End Sub

    Public Function NextRaw() As ULong

        Dim y As ULong
        Dim kk As Integer
        Dim mag01() As ULong = New ULong() {0UL, &H9908B0DFUL}

        y = 0
        Dim result As ULong

        ' All values of the state vector have been used: generate a new one
        If index >= Period Then

            ' Seed() has not been called: a default initial seed is used
            If index = Period + 1 Then
                Seed(5489UL)
            End If

            kk = 0

            ' Period - Offset is 227, so kk runs 0 to 226 and reads ahead at kk + Offset; the next
            ' loop wraps with kk + Offset - Period.
            Do While kk < (Period - Offset)
                y = state(kk) And 2147483648UL Or state(kk + 1) And 2147483647UL
                state(kk) = state(kk + Offset) Xor y >> 1 Xor mag01(CInt(y And 1UL))
                Math.Max(Threading.Interlocked.Increment(kk), kk - 1)
            Loop

            Do While kk < Period - 1
                y = state(kk) And 2147483648UL Or state(kk + 1) And 2147483647UL
                state(kk) = state(kk + Offset - Period) Xor y >> 1 Xor mag01(CInt(y And 1UL))
                Math.Max(Threading.Interlocked.Increment(kk), kk - 1)
            Loop

            ' last element of the state vector
            y = state(Period - 1) And 2147483648UL Or state(0) And 2147483647UL
            state(Period - 1) = state(Offset - 1) Xor y >> 1 Xor mag01(CInt(y And 1UL))
            index = 0
        End If

        ' Interlocked.Increment returns the new value, so subtracting 1 reads the current word
        ' before advancing.
        y = state(Threading.Interlocked.Increment(index) - 1)

        ' Tempering
        y = y Xor (y >> 11)
        y = y Xor ((y << 7) And &H9D2C5680UL)
        y = y Xor ((y << 15) And &HEFC60000UL)
        y = y Xor (y >> 18)

        result = y

        Return (result)
    End Function

    ' [0, 1] REAL DISTRIBUTION
    Public Function NextDoubleInclusive() As Double
        ' The 2^32 - 1 divisor maps the largest raw value to exactly 1.0.
        Dim value As Double = NextRaw() * (1.0 / 4294967295.0)      ' [0, 1]   ### REAL NUMBER ###
        Return (value)

    End Function

    ' [0, 1) REAL DISTRIBUTION
    Public Function NextDouble() As Double
        Dim value As Double = NextRaw() * (1.0 / 4294967296.0)      ' [0, 1)   ### REAL NUMBER ###
        Return (value)

    End Function

    Public Function NextInt(ByVal maxValue As Integer) As Integer
        ' [0, maxValue] INTEGER DISTRIBUTION, rounded to the nearest integer
        Dim scaled As Double = NextRaw() * (maxValue / 4294967296.0)
        ' Convert.ToInt32 rounds half to even, so 0 and maxValue each get about half the share of
        ' the values in between; with maxValue 10, the result 10 comes from scaled >= 9.5.
        Dim value As Integer = Convert.ToInt32(scaled)
        Return (value)
    End Function

End Class
