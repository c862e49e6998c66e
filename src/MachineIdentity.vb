' Produces a machine identifier string through the native MachineID.dll. ReadMachineId passes two
' resource strings to MID_R, then calls SetHardware with False for IsComputerName and True for
' IsHDD and IsMAC. It sets the separator from a resource string and returns GetMachineID's result.
Option Strict Off
Option Explicit On

Module MachineIdentity

    Public Declare Sub MID_R Lib "MachineID.dll" (ByVal Compname As String, ByVal Volume As String)
    Public Declare Sub SetHardware Lib "MachineID.dll" (ByVal IsComputerName As Boolean, ByVal IsHDD As Boolean, ByVal IsMAC As Boolean)
    Public Declare Function GetMachineID Lib "MachineID.dll" () As String
    Public Declare Sub UserExtraInfo Lib "MachineID.dll" (ByVal userInfo As String)
    Public Declare Function IsVirtualMachine Lib "MachineID.dll" () As Boolean
    Public Declare Sub SetSeparator Lib "MachineID.dll" (ByVal separator As String)
    Public Function ReadMachineId() As String
        Dim key As String = String.Empty
        Dim c As String = ResourceStrings.GetString(-2071488469)
        Dim d As String = ResourceStrings.GetString(-2071488456)

        ' The configuration calls come before GetMachineID so that the returned key reflects these
        ' settings.
        MID_R(c, d)
        SetHardware(False, True, True)
        d = ResourceStrings.GetString(-2071511596)
        SetSeparator(d)
        key = GetMachineID()
        Return key
    End Function

End Module
