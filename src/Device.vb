' Exposes device state as shared members: the keyboard input mode shown on a label, cached
' hardware identification strings, and battery charge read through the Windows CE power-status
' calls in coredll. Each battery property allocates a status object and passes it to the native
' call. It reads a percentage only when the call reports success, then clamps it to 0–100.
' Failures are caught, so string properties give back the shared "No disponible" text and battery
' properties give 0 instead of throwing. The capture time fecha is filled by Util during startup.
Imports System.Runtime.InteropServices

Public Class Device
    Public Shared WidthDisplay As Short
    Public Shared HeightDisplay As Short
    ''' <summary>
    ''' Managed mirror of the native extended power record, filled by position. Field order and
    ''' sizes must match it, and Reserved1 pads the first three flag bytes so BatteryLifeTime starts
    ''' at a four-byte offset.
    ''' </summary>
    Public Class SYSTEM_POWER_STATUS_EX
        Public ACLineStatus As Byte
        Public BatteryFlag As Byte
        Public BatteryLifePercent As Byte
        Public Reserved1 As Byte
        Public BatteryLifeTime As Integer
        Public BatteryFullLifeTime As Integer
        Public Reserved2 As Byte
        Public BackupBatteryFlag As Byte
        Public BackupBatteryLifePercent As Byte
        Public Reserved3 As Byte
        Public BackupBatteryLifeTime As Integer
        Public BackupBatteryFullLifeTime As Integer
    End Class
    ''' <summary>
    ''' Same leading layout as SYSTEM_POWER_STATUS_EX plus voltage, current, temperature and
    ''' chemistry fields. Its marshaled size is both passed as dwLen and expected back, so adding or
    ''' removing a field changes both values.
    ''' </summary>
    Public Class SYSTEM_POWER_STATUS_EX2
        Public ACLineStatus As Byte
        Public BatteryFlag As Byte
        Public BatteryLifePercent As Byte
        Public Reserved1 As Byte
        Public BatteryLifeTime As Integer
        Public BatteryFullLifeTime As Integer
        Public Reserved2 As Byte
        Public BackupBatteryFlag As Byte
        Public BackupBatteryLifePercent As Byte
        Public Reserved3 As Byte
        Public BackupBatteryLifeTime As Integer
        Public BackupBatteryFullLifeTime As Integer
        Public BatteryVoltage As Integer
        Public BatteryCurrent As Integer
        Public BatteryAverageCurrent As Integer
        Public BatteryAverageInterval As Integer
        Public BatterymAHourConsumed As Integer
        Public BatteryTemperature As Integer
        Public BackupBatteryVoltage As Integer
        Public BatteryChemistry As Byte
    End Class
    ''' <summary>
    ''' BatteryLife treats a return value of 1 as success.
    ''' </summary>
    <DllImport("coredll")> _
Private Shared Function GetSystemPowerStatusEx(ByVal lpSystemPowerStatus As SYSTEM_POWER_STATUS_EX, ByVal fUpdate As Boolean) As UInteger

    End Function
    ''' <summary>
    ''' Takes the buffer length explicitly; BackupBatteryLife compares the return value with that
    ''' same length.
    ''' </summary>
    <DllImport("coredll")> _
Private Shared Function GetSystemPowerStatusEx2(ByVal lpSystemPowerStatus As SYSTEM_POWER_STATUS_EX2, ByVal dwLen As UInteger, ByVal fUpdate As Boolean) As UInteger

    End Function
    ''' <summary>
    ''' Set once by Util.InitDeviceInfo at startup and printed in every error report body.
    ''' </summary>
    Public Shared fecha As DateTime
    Public Shared fechaStatus As Boolean = False
    ''' <summary>
    ''' Fallback text returned by the identification properties when their getter throws;
    ''' SerialNumber also caches it when no value is stored.
    ''' </summary>
    Public Shared nd As String = "No disponible"

    ''' <summary>
    ''' Shows "1" in NumColor when NumlockKeyState is True, otherwise "A" in AlphaColor.
    ''' </summary>
    Public Shared Sub NumLookTriger(ByRef lbl As System.Windows.Forms.Label)
        If NumlockKeyState Then
            lbl.ForeColor = _Definitions.NumColor
            lbl.Text = "1"
        Else
            lbl.ForeColor = _Definitions.AlphaColor
            lbl.Text = "A"
        End If
    End Sub

    Public Shared Property NumlockKeyState() As Boolean
        Get
            Try

            Catch ex As Exception
                Return False
            End Try

        End Get
        Set(ByVal value As Boolean)

            Try

            Catch ex As Exception

            End Try
        End Set
    End Property

    Public Shared Property CapslockKeyState() As Boolean
        Get
            Try

            Catch ex As Exception
                Return False
            End Try

        End Get
        Set(ByVal value As Boolean)

            Try

            Catch ex As Exception

            End Try
        End Set
    End Property


    ''' <summary>
    ''' Backing fields for the identification properties; Nothing means no value has been stored
    ''' yet.
    ''' </summary>
    Private Shared _CPLDVersion, _KernelDate, _KernelVersion, _ManufacturingDate, _ModelNumber, _SerialNumber, _PartNumber, _SpecialPartNumber As String
    Public Shared ReadOnly Property CPLDVersion() As String
        Get
            Try
                If _CPLDVersion Is Nothing Then

                End If
                Return _CPLDVersion
            Catch ex As Exception
                Return nd
            End Try
        End Get
    End Property

    Public Shared ReadOnly Property KernelDate() As String
        Get
            Try
                If _KernelDate Is Nothing Then

                End If
                Return _KernelDate
            Catch ex As Exception
                Return nd
            End Try
        End Get
    End Property

    Public Shared ReadOnly Property KernelVersion() As String
        Get
            Try
                If _KernelVersion Is Nothing Then

                End If
                Return _KernelVersion
            Catch ex As Exception
                Return nd
            End Try
        End Get
    End Property

    Public Shared ReadOnly Property ManufacturingDate() As String
        Get
            Try
                If _ManufacturingDate Is Nothing Then

                End If
                Return _ManufacturingDate
            Catch ex As Exception
                Return nd
            End Try
        End Get
    End Property

    Public Shared ReadOnly Property ModelNumber() As String
        Get
            Try
                If _ModelNumber Is Nothing Then

                End If
                Return _ModelNumber
            Catch ex As Exception
                Return nd
            End Try
        End Get
    End Property

    Public Shared ReadOnly Property SerialNumber() As String
        Get
            Try
                If _SerialNumber Is Nothing Then
                    ' Caching the fallback means later reads skip this branch and return the same
                    ' text.
                    _SerialNumber = nd
                End If
                Return _SerialNumber
            Catch ex As Exception
                Return nd
            End Try
        End Get
    End Property

    Public Shared ReadOnly Property PartNumber() As String
        Get
            Try
                If _PartNumber Is Nothing Then

                End If
                Return _PartNumber
            Catch ex As Exception
                Return nd
            End Try
        End Get
    End Property

    Public Shared ReadOnly Property SpecialPartNumber() As String
        Get
            Try
                If _SpecialPartNumber Is Nothing Then

                End If
                Return _SpecialPartNumber
            Catch ex As Exception
                Return nd
            End Try
        End Get
    End Property

    Public Shared ReadOnly Property BatteryLife() As Integer
        Get
            Try
                Dim status As New SYSTEM_POWER_STATUS_EX()
                ' Any return other than 1 skips the block, and the getter ends without a Return,
                ' yielding the Integer default 0.
                If Convert.ToInt32(GetSystemPowerStatusEx(status, False)) = 1 Then
                    ' BatteryLifePercent is a Byte, so the clamp below maps values above 100 to
                    ' 100; for example, 255 becomes 100.
                    Dim life As Integer = status.BatteryLifePercent
                    If life < 0 Then
                        Return 0
                    ElseIf life > 100 Then
                        Return 100
                    Else
                        Return life
                    End If
                End If
            Catch ex As Exception
                ' Failures are logged to debug output, prefixed with the property name, and
                ' reported as 0, the same as a failed call.
                Debug.WriteLine("BatteryLife" + ex.Message)
                Return 0
            End Try
        End Get
    End Property

    Public Shared ReadOnly Property BackupBatteryLife() As Integer
        Get
            Try
                Dim status As New SYSTEM_POWER_STATUS_EX2()
                ' Succeeds only when the native call returns exactly the marshaled size of the EX2
                ' object; otherwise the getter falls through to the Integer default 0.
                If Convert.ToInt32(GetSystemPowerStatusEx2(status, Convert.ToUInt32(System.Runtime.InteropServices.Marshal.SizeOf(status)), False)) = System.Runtime.InteropServices.Marshal.SizeOf(status) Then
                    ' Clamped the same way as BatteryLife.
                    Dim life As Integer = status.BackupBatteryLifePercent
                    If life < 0 Then
                        Return 0
                    ElseIf life > 100 Then
                        Return 100
                    Else
                        Return life
                    End If
                End If
            Catch ex As Exception
                Debug.WriteLine("BackupBatteryLife" + ex.Message)
                Return 0
            End Try
        End Get
    End Property

    Public Shared ReadOnly Property ACLineStatus() As Boolean
        Get
            Try

            Catch ex As Exception
                Return False
            End Try
        End Get
    End Property

End Class
