' Startup and form helpers. InitApplication ensures the registry key exists, loads offline mode
' and the service endpoint into _Definitions, fills the exception table and records the device
' time, so exception translation depends on it running first. The other helpers move focus with
' arrow keys, close the known forms before exiting, hash strings and size grid columns.
Imports System.Reflection
Imports System.Windows.Forms
Imports System.IO
Imports System.Text
Imports System.Security.Cryptography
Imports Microsoft.Win32


Public Class Util

    Private Function GetCurrentDirectory() As String

        Try

            Return System.IO.Path.GetDirectoryName(Assembly.GetExecutingAssembly().GetName().CodeBase)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Sub InitApplication()
        _Definitions.PathTemp = "\Temp"

        ' The key is created on first run, then closed and reopened so the reads below behave the
        ' same on every run; missing values fall back to the GetValue defaults.
        Dim key As Microsoft.Win32.RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\\BradeDex", True)
        If key Is Nothing Then
            key = Registry.CurrentUser.CreateSubKey("SOFTWARE\\BradeDex")
        End If
        key.Close()
        key = Registry.CurrentUser.OpenSubKey("SOFTWARE\\BradeDex", True)
        _Definitions.WorkOffLine = CType(key.GetValue("WorkOffLine", False), Boolean)
        _Definitions.EndPoint = CType(key.GetValue("EndPoint", "http://203.0.113.10:8080/FenberelServices/webresources/"), String)
        key.Close()
        ' The exception table is filled before InitDeviceInfo, whose failure path builds a
        ' Message.
        Excepciones.InitExcepciones()
        InitDeviceInfo()
    End Sub

    Private Sub InitDeviceInfo()
        Try
            Device.fecha = DateTime.Now
        Catch ex As Exception
            ' A failure is queued as an error report instead of shown, so startup continues.
            _Definitions.queueMessages.Enqueue(New Message("Fecha y Trm del dispositivo: " + ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Returns True once the focused direct child is found, or False if none has focus. Enter on a
    ''' ComboBox or DateTimePicker toggles openControl, which the caller keeps between calls. While
    ''' it is set, arrows are left to the open control; otherwise Up and Down move focus backward or
    ''' forward (except in a DataGrid) and mark the key handled.
    ''' </summary>
    Public Function SelectNextControlFocusable(ByRef frm As Form, ByRef controls As Control.ControlCollection, ByRef openControl As Boolean, ByRef e As System.Windows.Forms.KeyEventArgs) As Boolean
        For Each ctrl As Control In controls
            If ctrl.Focused Then
                ' Matches exact type names, so subclasses with other names are not treated as
                ' drop-down controls.
                If ctrl.GetType().Name = "ComboBox" Or ctrl.GetType().Name = "DateTimePicker" Then
                    If e.KeyCode = System.Windows.Forms.Keys.Enter Then
                        If openControl Then
                            openControl = False
                        Else
                            openControl = True
                        End If
                    End If
                End If
                If e.KeyCode = System.Windows.Forms.Keys.Up And openControl = False And Not ctrl.GetType().Name = "DataGrid" Then
                    frm.SelectNextControl(ctrl, False, False, True, True)
                    e.Handled = True
                End If
                If e.KeyCode = System.Windows.Forms.Keys.Down And openControl = False And Not ctrl.GetType().Name = "DataGrid" Then
                    frm.SelectNextControl(ctrl, True, False, True, True)
                    e.Handled = True
                End If
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Closes each open shared form except one whose Name equals the caller's, then closes the
    ''' caller and ends the application.
    ''' </summary>
    Public Shared Sub ForceExit(ByRef o As Form)

        If Not _Definitions._frmHelp Is Nothing Then
            If Not _Definitions._frmHelp.Name = o.Name Then
                _Definitions._frmHelp.Close()
            End If
        End If

        If Not _Definitions._frmUpdate Is Nothing Then
            If Not _Definitions._frmUpdate.Name = o.Name Then
                _Definitions._frmUpdate.Close()
            End If
        End If
        If Not _Definitions._frmOptions Is Nothing Then
            If Not _Definitions._frmOptions.Name = o.Name Then
                _Definitions._frmOptions.Close()
            End If
        End If

        If Not _Definitions._MainMenuFrm Is Nothing Then
            If Not _Definitions._MainMenuFrm.Name = o.Name Then
                _Definitions._MainMenuFrm.Close()
            End If
        End If
        If Not _Definitions._frmIndex Is Nothing Then
            If Not _Definitions._frmIndex.Name = o.Name Then
                _Definitions._frmIndex.Close()
            End If
        End If

        o.Close()


        System.Windows.Forms.Application.Exit()
    End Sub

    ''' <summary>
    ''' ASCII encoding turns non-ASCII characters into '?' before hashing; the result is "sha1:"
    ''' followed by 40 uppercase hex digits.
    ''' </summary>
    Public Shared Function GetSHA1(ByVal str As String) As String
        Dim sha As SHA1 = System.Security.Cryptography.SHA1.Create()
        Dim encoding As ASCIIEncoding = New ASCIIEncoding()
        Dim hash As Byte() = Nothing
        Dim sb As StringBuilder = New StringBuilder()
        hash = sha.ComputeHash(encoding.GetBytes(str))
        Dim i As Integer

        For i = 0 To hash.Length - 1
            sb.AppendFormat("{0:x2}", hash(i))
        Next
        Return "sha1:" + sb.ToString().ToUpper()
    End Function

    Public Shared Function TSColumn(ByVal Dg As Windows.Forms.DataGrid, ByVal label As String, ByVal value As String, ByVal size As Integer, Optional ByVal Format As String = Nothing) As DataGridTextBoxColumn
        Dim aCol As New System.Windows.Forms.DataGridTextBoxColumn
        aCol.MappingName = value
        aCol.HeaderText = label
        ' Size is a percentage of the grid width, and CInt rounds half to even; for example, width
        ' 230 and size 25 give 57.5, stored as 58.
        aCol.Width = CInt(Dg.Width * size / 100)
        If Not Format Is Nothing Then
            aCol.Format = Format
        End If
        Return aCol
    End Function

End Class
