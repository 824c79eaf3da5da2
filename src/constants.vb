' Declares fixed metric scale factors, Boltzmann's constant, 2π as Decimal constants, and two
' enumerations whose members take implicit values from declaration order.
Option Explicit On

Module Constants
    'Abreviated Metric Units
    Public Const FEMTO As Decimal = 0.000000000000001
    Public Const PICO As Decimal = 0.000000000001
    Public Const NANO As Decimal = 0.000000001
    Public Const MICRO As Decimal = 0.000001
    Public Const MILLI As Decimal = 0.001
    Public Const KILO As Decimal = 1000
    Public Const MEGA As Decimal = 1000000
    Public Const GIGA As Decimal = 1000000000
    Public Const BOLTZ As Decimal = 0.0000000000000000000000138065     '1.38065 x 10 ** - 23
    ''' <summary>
    ''' 2π rounded to 14 decimal places.
    ''' </summary>
    Public Const TWOPI As Decimal = 6.28318530717959

    ''' <summary>
    ''' Members run 0 to 5 in order, so reordering them changes stored values.
    ''' </summary>
    Enum IOTypes As Short
        REF
        VCO
        TOTAL
        OPENLOOP
        CLOSEDLOOP
        FRACN
    End Enum

    Enum OutType As Byte
        CLOCK
        JESDCLOCK
        JESDSYSREF
        PASSTHRU
    End Enum

End Module
