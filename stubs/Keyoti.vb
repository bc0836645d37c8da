' Stands in for Keyoti's thesaurus (Keyoti.Thesaurus.Model.ThesaurusEngine) and the spell-checker
' namespace Keyoti.RapidSpell that the main window imports. The program only creates the engine, so
' the stand-in is an engine with no word list.
Option Strict Off
Option Explicit On

Namespace Keyoti.Thesaurus.Model

    ''' <summary>
    ''' The thesaurus engine the main window keeps one shared instance of.
    ''' </summary>
    Public Class ThesaurusEngine

        ''' <summary>A new engine.</summary>
        Public Sub New()
        End Sub

    End Class

End Namespace

Namespace Keyoti.RapidSpell

    ''' <summary>Keeps the imported spell-checker namespace present; nothing in it is called.</summary>
    Friend Module RapidSpellNamespace
    End Module

End Namespace
