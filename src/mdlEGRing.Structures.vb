' Declares value-type records that belong to the partial module mdlEGRing. typeTeki and typeZ hold
' flat sets of Short flags or indices alongside Double values, and typeTotal groups a typeTKai
' array with a Short count. Because they are structures, assignment copies them, and a new
' instance starts with every numeric field at 0.
Option Explicit On

Partial Module mdlEGRing

    Public Structure typeTeki
        Public nchkFA As Short
        Public nchkFB As Short
        Public nchkFC As Short
        Public nchkFD As Short
        Public dD_1500 As Double
        Public nindexd100 As Short
        Public nindexd750 As Short
        Public dd_100 As Double
        Public dd_750 As Double
        Public n2D As Short
        Public nD3 As Short
        Public dP_075 As Double
        Public dPP_30 As Double
        Public nSoseiN As Short
        Public nchkSoseiL As Short
        Public dSoseiL_01 As Double
        Public nchkSoseiD As Short
        Public dSoseiD_2 As Double
        Public nchkG_7D18_D2 As Short
        Public nchkB_7D18_D2 As Short
        Public dWarimasiMp As Double
        Public nchkNoMp As Short
        Public nchkNoWeb As Short
        Public nchkP075 As Short
    End Structure

    Public Structure typeTotal
        ''' <summary>
        ''' In a new typeTotal this array field is Nothing and must be sized with ReDim before any
        ''' element is used.
        ''' </summary>
        Public mKai() As typeTKai
        Public nKai As Short
    End Structure

    Public Structure typeZ
        Public nNG As Short
        Public nCheck As Short
        Public dE1 As Double
        Public dE2 As Double
        Public dsE1 As Double
        Public dsE2 As Double
        Public dLh1 As Double
        Public dLh2 As Double
        Public dLh3 As Double
        Public dLh4 As Double
        Public dLh5 As Double
        Public dLh6 As Double
        Public dLh0 As Double
        Public fDev As Integer
    End Structure

End Module
