Imports System.Text
Imports WindowsApplication1.ICRDemo.Clipbrd
Imports WindowsApplication1.ICRDemo
Imports WindowsApplication1.ICRDemo.ICRDemo
Imports System.Windows

Public Class Form1


    ' 8 is the Win32 CF_DIB format, the format the IsClipboardFormatAvailable check tests for.
    Private Const vbCFDIB As Integer = 8

    Private Sub Button1_Click(ByVal sender As System.Object, _
 ByVal e As System.EventArgs) Handles Button1.Click

        Dim SZ As Integer
        ' The marshaller gives the engine a native buffer of this capacity, 65536 characters, to
        ' write the recognized text into.
        Dim sResult As New StringBuilder(65536)
        Dim res As Integer
        Dim conf As Integer

        'Initialize the recognition engine
        Dim Session As Integer = ICR_Init("demo", "demo")

        'variables for clipboard functions
        Dim hMem As Integer

        'Check if clipboard conteian a DIB image 
        '   Is data available in a DIB?
        If (IsClipboardFormatAvailable(vbCFDIB)) Then

            'Open clipboard functions

            'A Windows application issues the OpenClipboard function to open a clipboard for examination and prevents other applications from modifying the clipboard's content.
            'A Windows application issues the CloseClipboard function to close the clipboard.

            OpenClipboard(0)

            'Get the handle to clipbord
            'A Windows application issues the GetClipboardData function to retrieve data from the clipboard in a specified format.

            hMem = GetClipboardData(vbCFDIB)

            ' GetClipboardData returns 0 when the format cannot be retrieved, even though the
            ' IsClipboardFormatAvailable check passed.
            If (hMem <> 0) Then

                ' The radio buttons all sit on the form, so exactly one is checked and exactly one
                ' recognizer file is selected.
                If RadioButton1.Checked Then
                    'Select the acuracy of OCR very accurate is use this .rec
                    ICR_SelectRecognizer(Session, ".\digit.rec")
                End If

                If RadioButton2.Checked Then
                    'Select the acuracy of OCR very accurate is use this .rec
                    ICR_SelectRecognizer(Session, ".\eurodigit.rec")
                End If


                If RadioButton3.Checked Then
                    'Select the acuracy of OCR very accurate is use this .rec
                    ICR_SelectRecognizer(Session, ".\upper.rec")
                End If

                If RadioButton4.Checked Then
                    'Select the acuracy of OCR very accurate is use this .rec
                    ICR_SelectRecognizer(Session, ".\lower.rec")
                End If

                If RadioButton5.Checked Then
                    'Select the acuracy of OCR very accurate is use this .rec
                    ICR_SelectRecognizer(Session, ".\upperlow.rec")
                End If

                If CheckBox1.Checked Then
                    ' " RECOGNIZE PARAGRAPH ...

                    res = ICR_RecognizeParagraph(Session, hMem, 0)
                Else
                    'RECOGNIZE LINE
                    res = ICR_RecognizeLine(Session, hMem, 0)
                End If

                ' GET RESULT TEXT
                SZ = ICR_GetResultLen(Session)
                ' Results are held by the session, so they are read here, before ICR_Done releases
                ' it.
                ICR_GetResultValue(Session, sResult)
                conf = ICR_GetResultConfidence(Session)
                Label2.Text = sResult.ToString
                Label4.Text = conf & "%"


            Else
                MsgBox("No image in clipboard !")
            End If

            ' The handle from GetClipboardData belongs to the clipboard and stays valid only while
            ' it is open, so the clipboard is closed only after recognition has used it.
            CloseClipboard()
            ICR_Done(Session)
        Else
            MsgBox("No clipboar image")
            ICR_Done(Session)
        End If
    End Sub

End Class
