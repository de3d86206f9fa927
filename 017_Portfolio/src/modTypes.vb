' Defines a portfolio transaction record whose fixed-width character fields give every record the
' same size.
Option Strict Off
Option Explicit On
Module modTypes

    Public Structure TranType
        Dim iType As Integer       '1=Trans, 2=Screen Price, 3=Fund Val
        Dim dEa As Double
        Dim lQty As Integer
        Dim dBrokerage As Double
        Dim iBrokercode As Integer
        Dim dDuty As Double
        ''' <summary>
        ''' The description is fixed at 40 characters.
        ''' </summary>
        <VBFixedString(40), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=40)> Dim sDesc() As Char
        Dim dDate As Date
        ''' <summary>
        ''' The portfolio code is fixed at two characters.
        ''' </summary>
        <VBFixedString(2), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=2)> Dim sPortfolio() As Char
        Dim QtyStillHeld As Integer
        ''' <summary>
        ''' These 194 characters add fixed width to every record.
        ''' </summary>
        <VBFixedString(194), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=194)> Dim sSpare() As Char
    End Structure


End Module
