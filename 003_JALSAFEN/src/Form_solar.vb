Namespace JALSAFEN
''' <summary>
''' 日历: a plain calendar window.
''' </summary>
Public Class Form_solar
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Created together with the form so the constructor can read the calendar's own size.
    ''' </summary>
    Friend WithEvents MonthCalendar1 As New System.Windows.Forms.MonthCalendar

    Public Sub New()
        Me.Text = "日历"
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        MonthCalendar1.Location = New System.Drawing.Point(8, 8)
        Me.Controls.Add(MonthCalendar1)
        ' The client area wraps the calendar with an 8-pixel margin on every side: 8 before it and
        ' 8 after it in each direction.
        Me.ClientSize = New System.Drawing.Size(MonthCalendar1.Width + 16, MonthCalendar1.Height + 16)
    End Sub
End Class
End Namespace
