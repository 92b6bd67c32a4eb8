' Declares one module-level integer, DPP_File_Nr, starting at zero.
Option Strict Off

Imports System.Drawing.Imaging
Imports Microsoft.VisualBasic.ControlChars


Namespace Calleza
Public Module m_Doublebit_BMP
    Public DPP_File_Nr As Integer = 0
End Module
End Namespace
