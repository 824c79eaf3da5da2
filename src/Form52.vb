Imports System.Math

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form52
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds components the designer attaches to the form; nothing in this part of the class
    ''' assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    'Form Variables
    Public hexView As Boolean
    Public hiddenHexView As Boolean

    Public isBode As Boolean 'Flag that differentiates Bode vs. time-domain plot types.
    Public isPic52 As Boolean
    Public partIndex As Byte
    ''' <summary>
    ''' Each press flag is a public field that starts as False, so any reader sees False until other
    ''' code sets it.
    ''' </summary>
    Public NBoxPress As Boolean
    Public RBoxPress As Boolean
    Public RefBoxPress As Boolean
    Public VCOBoxPress As Boolean
    Public StatBoxPress As Boolean
    ''' <summary>
    ''' Starts at 0 until assigned, so code that reads it first gets zero.
    ''' </summary>
    Public optLBWkHz As Double

End Class
