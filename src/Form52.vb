Imports System.Math

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form52
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Renaming or removing any field here also means updating every Handles clause and every
    ''' reference that names it. Otherwise the project stops compiling.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    'Form Variables
    Public hexView As Boolean
    Public hiddenHexView As Boolean

    Public isBode As Boolean 'Flag that differentiates Bode vs. time-domain plot types.
    Public isPic52 As Boolean
    ''' <summary>
    ''' A Byte holds only 0 to 255. With integer overflow checks on, assigning a larger or negative
    ''' value throws OverflowException instead of wrapping.
    ''' </summary>
    Public partIndex As Byte
    ''' <summary>
    ''' These press flags start False and change only when code assigns them.
    ''' </summary>
    Public NBoxPress As Boolean
    Public RBoxPress As Boolean
    Public RefBoxPress As Boolean
    Public VCOBoxPress As Boolean
    Public StatBoxPress As Boolean
    ''' <summary>
    ''' Starts at 0. Dividing a Double by it before it is set gives Infinity or NaN, not an
    ''' exception, so an unset value can pass silently into later results.
    ''' </summary>
    Public optLBWkHz As Double

End Class
