Option Strict Off
Option Explicit On 
Imports Microsoft.Win32
Partial Public Class m_Form
	Inherits System.Windows.Forms.Form
#Region " Código generado por el Diseñador de Windows Forms "

#End Region

End Class
