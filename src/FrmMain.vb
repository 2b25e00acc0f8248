Imports Microsoft.Win32
Imports System.Globalization.DateTimeFormatInfo
Imports System.Threading
Imports ModGlobal
Imports System.Diagnostics.Process
Imports ModDatenbankspeichern
Imports ModHilfFunktionen
Imports ModSendMail
Imports System.Drawing.Printing
Imports AlroLor.ModMain
Imports System.Drawing.Drawing2D

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form
#Region "Vom Windows Form Designer generierter Code "

#End Region


End Class
