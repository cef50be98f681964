''' <summary>
''' Builds an error report: the subject names the application, and the constructor wraps the given
''' text in an HTML table with the device serial number, kernel version, cab version, battery
''' percentage, captured device time and current user name.
''' </summary>
Public Class Message
    Public subject As String = String.Format("EXCEPCION {0}", My.Resources.MobileLang.AppName)
    Public text As String
    Public Sub New(ByVal o As String)
        text = String.Format("<html><body><font size=2 face=""helvetica""><FONT COLOR=""navy"" size=4>EXCEPCION {0} {1}</FONT><table border=0 cellspacing=0 cellpadding=0 width=800><tr><td width=100><td width=300><td width=100><td width=300><tr><td colspan=4><HR width=100% size=2 align=left><tr valign=top><td>Dispositivo:<br>Bateria:</font>  <td><font color=#00007f>{2} {3} ({4})<br>{5}%</font></font>  <td colspan=2 align=right><font color=#00007f>{6}<br>{7}<tr><td colspan=4><HR width=100% size=2 align=left><tr><td colspan=4><li>{8}</table></body></html>", My.Resources.MobileLang.AppName, "", Device.SerialNumber, Device.KernelVersion, _Definitions.cabVersion, Device.BatteryLife, Device.fecha, _Definitions.Ctx.UserName, o)
    End Sub

End Class
