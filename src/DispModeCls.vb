''' <summary>
''' DispData の値：どの表示を印刷・CSV出力するか
''' </summary>
Public Class DispModeCls
    ''' <summary>
    ''' The thirteen codes run from 0 to 12 with no gaps or repeats, so each value names one mode. A
    ''' new mode needs an unused number.
    ''' </summary>
    Public Const CncelMode As Integer = 0
    Public Const PrintMode As Integer = 1
    Public Const CPrintMode As Integer = 2
    Public Const DataMode As Integer = 3
    Public Const UserDataMode As Integer = 4
    Public Const PrinterDataMode As Integer = 5
    Public Const ComputerDataMode As Integer = 6
    Public Const BusyoDataMode As Integer = 7
    Public Const PrinterBusyoDataMode As Integer = 8
    Public Const HierarchyMode As Integer = 9
    Public Const PrinterSumMode As Integer = 10
    Public Const UserMode As Integer = 11
    Public Const ComputerMode As Integer = 12
End Class
