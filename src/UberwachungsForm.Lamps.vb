' Declares, for this part of the form class, thirty-two OvalShape fields from the Visual Basic
' Power Packs library, in four sets of eight with letter suffixes A to D.
Imports Microsoft.VisualBasic.PowerPacks
Partial Public Class UberwachungsForm
    Inherits Form

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the class attach to these shapes, and each
    ''' field stays Nothing until an instance is assigned.
    ''' </summary>
    Private WithEvents Oval1A As OvalShape
    Private WithEvents Oval2A As OvalShape
    Private WithEvents Oval3A As OvalShape
    Private WithEvents Oval4A As OvalShape
    Private WithEvents Oval5A As OvalShape
    Private WithEvents Oval6A As OvalShape
    Private WithEvents Oval7A As OvalShape
    Private WithEvents Oval8A As OvalShape
    ''' <summary>
    ''' The B set reuses the numbers 1 to 8, so only the suffix tells the sets apart.
    ''' </summary>
    Private WithEvents Oval1B As OvalShape
    Private WithEvents Oval2B As OvalShape
    Private WithEvents Oval3B As OvalShape
    Private WithEvents Oval4B As OvalShape
    Private WithEvents Oval5B As OvalShape
    Private WithEvents Oval6B As OvalShape
    Private WithEvents Oval7B As OvalShape
    Private WithEvents Oval8B As OvalShape
    Private WithEvents Oval1C As OvalShape
    Private WithEvents Oval2C As OvalShape
    Private WithEvents Oval3C As OvalShape
    Private WithEvents Oval4C As OvalShape
    Private WithEvents Oval5C As OvalShape
    Private WithEvents Oval6C As OvalShape
    Private WithEvents Oval7C As OvalShape
    Private WithEvents Oval8C As OvalShape
    ''' <summary>
    ''' The D set ends the four sets.
    ''' </summary>
    Private WithEvents Oval1D As OvalShape
    Private WithEvents Oval2D As OvalShape
    Private WithEvents Oval3D As OvalShape
    Private WithEvents Oval4D As OvalShape
    Private WithEvents Oval5D As OvalShape
    Private WithEvents Oval6D As OvalShape
    Private WithEvents Oval7D As OvalShape
    Private WithEvents Oval8D As OvalShape

End Class
