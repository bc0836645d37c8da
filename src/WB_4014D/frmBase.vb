Option Strict Off
Option Explicit On

Namespace WB_4014D
''' <summary>
''' The base form of every form of the program. It holds the members the code reaches through a
''' frmBase-typed variable (the active MDI child, the owning block form); the blocks window fills
''' them and overrides the subs, other forms keep the defaults.
''' </summary>
Partial Public Class frmBase
    Inherits System.Windows.Forms.Form

    Private _myActiveControl As Control

    ''' <summary>
    ''' The control of this form that last had the focus (the one the editing commands act on).
    ''' </summary>
    Public Overridable Property MyActiveControl As Control
        Get
            Return _myActiveControl
        End Get
        Set(value As Control)
            _myActiveControl = value
        End Set
    End Property

    ''' <summary>
    ''' 1 while a font change applies to the block text, 0 otherwise.
    ''' </summary>
    Public Setting_Block_Font As Integer
    ''' <summary>
    ''' Number of blocks in the window (blocks run 1..T).
    ''' </summary>
    Public T As Integer
    ''' <summary>
    ''' The window's view: 1 = blocks; 2, 3 = the manuscript (TX) views.
    ''' </summary>
    Public ModeBOS As Integer
    ''' <summary>
    ''' Block texts; index 0 is the design-time control, blocks run 1..T.
    ''' </summary>
    Public Text3() As RichTextBox

    ''' <summary>
    ''' The window's scroll bars, the button in their corner, and the timer that gives the focus
    ''' back after the print preview; the blocks window makes them.
    ''' </summary>
    Public HScroll1 As HScrollBar
    Public VScroll1 As VScrollBar
    Public Splitter As SplitContainer
    Public Command3D5 As Button
    Public Timer4 As Timer

    ''' <summary>
    ''' Brings the power panel in step with the window's blocks; nothing to do on a plain form.
    ''' </summary>
    Public Overridable Sub SyncPanelWithBlockContents_Forotherforms()
    End Sub

    ''' <summary>
    ''' Copies the selected blocks' data; nothing to do on a plain form.
    ''' </summary>
    Public Overridable Sub CopySelectDat()
    End Sub

    ''' <summary>
    ''' Opens the print preview of the blocks; nothing to do on a plain form.
    ''' </summary>
    Public Overridable Sub menuFPrintPreview_()
    End Sub

    ''' <summary>
    ''' Opens the print preview from the main window; nothing to do on a plain form.
    ''' </summary>
    Public Overridable Sub menuFPrintPreview_frmMDI()
    End Sub

    ''' <summary>
    ''' Opens the print preview of the manuscript text; nothing to do on a plain form.
    ''' </summary>
    Public Overridable Sub TXmnuFile_PrintPreview()
    End Sub

    ''' <summary>
    ''' Fits the text height to the window; nothing to do on a plain form.
    ''' </summary>
    Public Overridable Sub SetTextHeight()
    End Sub

    ''' <summary>
    ''' Shows or hides the menu and tools that fit the window's view; nothing to do on a plain form.
    ''' </summary>
    Public Overridable Sub MenuVisibility()
    End Sub

End Class
End Namespace
