Imports System.Runtime.InteropServices

Namespace RichTextBoxLinks
    ''' <summary>
    ''' A RichTextBox that can hold links that are plain words, not URLs. A click on one raises
    ''' the inherited LinkClicked event with the word as LinkText.
    ''' </summary>
    Public Class RichTextBoxNew
        Inherits RichTextBox

        ''' <summary>
        ''' Rich edit message and flags. SCF_SELECTION applies the format to the current selection,
        ''' and CFM_LINK in dwMask lets the CFE_LINK bit in dwEffects take effect.
        ''' </summary>
        Private Const EM_SETCHARFORMAT As Integer = &H444
        Private Const SCF_SELECTION As Integer = 1
        Private Const CFM_LINK As Integer = &H20
        Private Const CFE_LINK As Integer = &H20

        <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Auto)>
        Private Structure CHARFORMAT2
            Public cbSize As Integer
            Public dwMask As Integer
            Public dwEffects As Integer
            Public yHeight As Integer
            Public yOffset As Integer
            Public crTextColor As Integer
            Public bCharSet As Byte
            Public bPitchAndFamily As Byte
            <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=32)> Public szFaceName As String
            Public wWeight As Short
            Public sSpacing As Short
            Public crBackColor As Integer
            Public lcid As Integer
            Public dwReserved As Integer
            Public sStyle As Short
            Public wKerning As Short
            Public bUnderlineType As Byte
            Public bAnimation As Byte
            Public bRevAuthor As Byte
            Public bReserved1 As Byte
        End Structure

        <DllImport("user32.dll", CharSet:=CharSet.Auto)>
        Private Shared Function SendMessage(hWnd As IntPtr, msg As Integer, wParam As Integer, ByRef lParam As CHARFORMAT2) As IntPtr
        End Function

        Public Sub New()
            ' Off, so the control does not mark URLs by itself; links come from InsertLink
            ' instead.
            DetectUrls = False
        End Sub

        ''' <summary>
        ''' Inserts text at position and marks it as a link.
        ''' </summary>
        Public Sub InsertLink(text As String, position As Integer)
            SelectionStart = position
            ' Replacing the empty selection inserts the text at position. The text is then
            ' selected so the link format covers exactly it.
            SelectedText = text
            [Select](position, text.Length)
            Dim cf As New CHARFORMAT2
            cf.cbSize = Marshal.SizeOf(cf)
            ' Only the link bit is in dwMask, so font, colour and the other formats of the text
            ' stay as they are.
            cf.dwMask = CFM_LINK
            cf.dwEffects = CFE_LINK
            SendMessage(Handle, EM_SETCHARFORMAT, SCF_SELECTION, cf)
            ' Leaves the caret after the link with an empty selection, so a later SelectedText
            ' assignment inserts instead of overwriting the link.
            [Select](position + text.Length, 0)
        End Sub
    End Class
End Namespace
