Imports System.Runtime.InteropServices
Imports System.Text

Namespace ICRDemo
''' <summary>
''' Each Declare binds to an export of recoicr.dll, which Windows must be able to find when the
''' first call runs. Without an Ansi or Unicode modifier, Declare marshals String arguments as ANSI.
''' Every call after ICR_Init takes the Session value it returned, and the result getters report on
''' the last recognition in that session.
''' </summary>
Public Class ICRDemo

#Region "ICR Engine"

    'Initialize the recognition engine
    Declare Function ICR_Init Lib "recoicr.dll" (ByVal Name As String, ByVal Key As String) As Integer
    'Release the recognition engine
    Declare Sub ICR_Done Lib "recoicr.dll" (ByVal Session As Integer)
    'Recognize A single character
    Declare Function ICR_RecognizeChar Lib "recoicr.dll" (ByVal Session As Integer, _
                                                        ByVal DIBIn As Integer, ByVal Options As Integer) As Integer
    'Recognize a Word
    Declare Function ICR_RecognizeWord Lib "recoicr.dll" (ByVal Session As Integer, _
                                                        ByVal DIBIn As Integer, ByVal Options As Integer) As Integer
    'Recognize a line of text
    Declare Function ICR_RecognizeLine Lib "recoicr.dll" (ByVal Session As Integer, _
                                                        ByVal DIBIn As Integer, ByVal Options As Integer) As Integer
    'Recognize a paragraph of text
    Declare Function ICR_RecognizeParagraph Lib "recoicr.dll" (ByVal Session As Integer, _
                                                        ByVal DIBIn As Integer, ByVal Options As Integer) As Integer

    ''' <summary>
    ''' Sets the recognizer file the session uses. Form1 calls it on each new session before
    ''' recognizing, with a path such as .\digit.rec.
    ''' </summary>
    Declare Sub ICR_SelectRecognizer Lib "recoicr.dll" (ByVal Session As Integer, ByVal RecFile As String)

    'Get the length of the recognized text
    Declare Function ICR_GetResultLen Lib "recoicr.dll" (ByVal Session As Integer) As Integer

    'Get the confidence value for the entire result (low value = low confidence)
    Declare Function ICR_GetResultConfidence Lib "recoicr.dll" (ByVal Session As Integer) As Integer

    'Get the recognized text
    Declare Sub ICR_GetResultValue Lib "recoicr.dll" (ByVal Session As Integer, ByVal Buffer As StringBuilder)

    'Get the value of the choice by charindex (first choice charindex = 0)
    Declare Sub ICR_GetCharacterValue Lib "recoicr.dll" (ByVal Session As Integer, _
                                ByVal CharIndex As Integer, ByVal CharAlt As Integer, ByVal Buffer As StringBuilder)

    'Get the confidence value of the choice by charindex (low value = low confidence)
    Declare Sub ICR_GetCharacterConfidence Lib "recoicr.dll" (ByVal Session As Integer, _
                                ByVal CharIndex As Integer, ByVal CharAlt As Integer, ByRef Buffer As Integer)

    'Get the bounding rectabgle of a chiracter
    Declare Sub ICR_GetCharacterRect Lib "recoicr.dll" (ByVal Session As Integer, _
                ByVal CharIndex As Integer, ByRef Left As Integer, ByRef Top As Integer, _
                                                            ByRef Right As Integer, ByRef Bottom As Integer)


    'Get the number of segmented characters (valid only after line or word recognition)
    Declare Function ICR_GetCharactersCount Lib "recoicr.dll" (ByVal Session As Integer) As Integer

#End Region

End Class

End Namespace
