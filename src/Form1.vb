Imports MonoTorrent.Client
Imports MonoTorrent.Common
Imports MonoTorrent.BEncoding
Imports System.Threading
Imports MonoTorrent
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices
Imports QuantumBlue.Controls.ToolStripRenderers

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents CloseNovelliToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem

#Region "Program Configurables variables"

    'Future Version use this list
    ''' <summary>
    ''' All three are Color, because a single As clause covers every name in the statement. As a
    ''' structure each starts as Color.Empty; test it with IsEmpty, not by comparing it with a named
    ''' colour.
    ''' </summary>
    Dim TSColor, HBColor, HLColor As Color
#End Region

End Class
