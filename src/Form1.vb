Imports System.IO
Imports System.Text
Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Shared Sub Main()
        Application.Run(New Form1)
    End Sub 'Main

    Sub gnrl()
        Dim OpenFileDialog As New OpenFileDialog
        OpenFileDialog.Filter = "Текстовые файлы (*.txt)|*.txt"
        OpenFileDialog.FilterIndex = 1
        If OpenFileDialog.ShowDialog = DialogResult.OK Then
            Call agnt(OpenFileDialog.FileName)
            MsgBox("Готово!")
        End If
    End Sub 'gnrl

    Sub agnt(ByVal pthfl As String)
        Dim j As Long
        Dim newstr As Boolean
        Dim fileLength As Long
        Dim originalPath, baseName As String
        Dim blankCount As Long
        Dim dirpath As String = Path.GetDirectoryName(pthfl)
        baseName = Path.GetFileNameWithoutExtension(pthfl)
        originalPath = dirpath & "\" & baseName & "_original.txt"
        Dim line, prevLine As String
        Dim srcfl As StreamReader
        Dim trgt As StreamWriter
        'Переименование файла
        Try
            ' The source is renamed first so the result can take its path. If a backup already
            ' exists, Move throws, and the source replaces the old backup; the old backup stays if
            ' the source cannot be moved.
            System.IO.File.Move(pthfl, originalPath)
        Catch ex As Exception
            System.IO.File.Replace(pthfl, originalPath, Nothing)
        End Try
        Dim e As Exception
        Try
            'Открытие потока на чтение с кодировкой исходного файла
            Select Case ComboBoxCod.Text
                Case "ASCII"
                    srcfl = New StreamReader(originalPath, Encoding.ASCII)
                Case "BigEndianUnicode"
                    srcfl = New StreamReader(originalPath, Encoding.BigEndianUnicode)
                Case "Default"
                    srcfl = New StreamReader(originalPath, Encoding.Default)
                Case "Unicode"
                    srcfl = New StreamReader(originalPath, Encoding.Unicode)
                Case "UTF7"
                    srcfl = New StreamReader(originalPath, Encoding.UTF7)
                Case "UTF8"
                    srcfl = New StreamReader(originalPath, Encoding.UTF8)
                Case "DOS"
                    srcfl = New StreamReader(originalPath, Encoding.GetEncoding(866))
                Case "Win-1251"
                    srcfl = New StreamReader(originalPath, Encoding.GetEncoding(1251))
                Case "Win-1252"
                    srcfl = New StreamReader(originalPath, Encoding.GetEncoding(1252))
                Case Else
                    srcfl = New StreamReader(originalPath, Encoding.Default)
                    MsgBox("input def")
            End Select
            'Открытие потока на запись с кодировкой результирующего файла
            Select Case ComboBoxCodOut.Text
                Case "DOS"
                    trgt = New StreamWriter(pthfl, False, Encoding.GetEncoding(866))
                Case "Win-1251"
                    trgt = New StreamWriter(pthfl, False, Encoding.GetEncoding(1251))
                Case "Win-1252"
                    trgt = New StreamWriter(pthfl, False, Encoding.GetEncoding(1252))
                Case Else
                    trgt = New StreamWriter(pthfl, False, Encoding.Default)
            End Select
            'Получение длинны исходного файла
            fileLength = New FileInfo(originalPath).Length
            ' The byte length bounds the line count, since each line takes at least one byte. Past the
            ' end, ReadLine returns Nothing, and those reads only raise blankCount.
            For j = 1 To fileLength
                'чтение строки - элемента
                line = srcfl.ReadLine
                'Определение разрыва строки
                newstr = crlf(prevLine, line)
                'Запись разрыва строки
                If newstr Then
                    trgt.Write(vbCrLf)
                End If
                Try
                    ' On the first pass prevLine is Nothing and EndsWith throws. The empty Catch means
                    ' no joining space is written then.
                    If Not (prevLine.EndsWith(" ")) And Not newstr And Not (Mid(line, 1, 1) = " ") Then
                        trgt.Write(" ")
                    End If
                Catch
                End Try
                ' Consecutive empty lines are counted instead of written, and any written line resets
                ' the count.
                If (line = Nothing) And (prevLine = Nothing) Then
                    blankCount = blankCount + 1
                Else
                    'Запись строки в файл с обработкой исключений
                    Try
                        trgt.Write(line)
                    Catch e
                        MsgBox("Запись в файл не удалась. Возможно обноружена сурогатная пара. Попробуйте изменить кодировку.", MsgBoxStyle.Critical, "Ошибка")
                        ' Setting j to the bound ends the loop after this pass.
                        j = fileLength
                    End Try
                    blankCount = 0
                End If
                prevLine = line
                'Проверка чувствительности определения конца файла
                If blankCount > 16 + (TrackBarLim.Value * (fileLength - 16)) / TrackBarLim.Maximum Then
                    j = fileLength
                End If
            Next 'j
        Finally
            'Закрытие исходного и результирующего файлов
            Try
                ' Close flushes buffered output, so an encoding failure can surface here.
                srcfl?.Close()
                trgt?.Close()
            Catch e
                MsgBox("Неудалось закрыть поток. Возможно обноружена сурогатная пара. Попробуйте изменить кодировку.", MsgBoxStyle.Critical, "Ошибка")
            End Try
        End Try
    End Sub 'agnt

    Function crlf(ByVal prevLine, ByVal line)
        crlf = False
        ' A break goes in when the current line is empty or either line is shorter than the column
        ' width.
        If line = "" Or Len(prevLine) < NUDColumn.Value Or Len(line) < NUDColumn.Value Then
            crlf = True
        End If
        If CheckBoxNumCol.Checked Then
            ' A line starting with a digit 1 through 9, on either side, forces a break.
            If Mid$(line, 1, 1) = "1" Or Mid$(line, 1, 1) = "2" Or Mid$(line, 1, 1) = "3" Or Mid$(line, 1, 1) = "4" Or Mid$(line, 1, 1) = "5" Or Mid$(line, 1, 1) = "6" Or Mid$(line, 1, 1) = "7" Or Mid$(line, 1, 1) = "8" Or Mid$(line, 1, 1) = "9" Or Mid$(prevLine, 1, 1) = "1" Or Mid$(prevLine, 1, 1) = "2" Or Mid$(prevLine, 1, 1) = "3" Or Mid$(prevLine, 1, 1) = "4" Or Mid$(prevLine, 1, 1) = "5" Or Mid$(prevLine, 1, 1) = "6" Or Mid$(prevLine, 1, 1) = "7" Or Mid$(prevLine, 1, 1) = "8" Or Mid$(prevLine, 1, 1) = "9" Then
                crlf = True
            End If
        End If
        ' An indented current line starts a new paragraph.
        If CheckBoxAbz.Checked And Mid$(line, 1, 1) = " " Then
            crlf = True
        End If
        ' Two empty lines in a row give no break, so a run of blank lines adds no CRLFs.
        If line = Nothing And prevLine = Nothing Then
            crlf = False
        End If
    End Function 'crlf

#Region "Обработка событий формы"
    Private Sub ButtonDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDefault.Click
        CheckBoxAbz.Checked = True
        CheckBoxNumCol.Checked = True
        TrackBarLim.Value = 0
        NUDColumn.Value = 60
        ComboBoxCod.Text = "Default"
        ComboBoxCodOut.Text = "Default"
    End Sub

    Private Sub Open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Open.Click
        Call gnrl()
    End Sub

    Private Sub Ext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ext.Click
        Me.Close()
    End Sub

    Private Sub About_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles About.Click
        MsgBox("by Alex Smith 2005", MsgBoxStyle.Information, "NormaT for CE 1.0 beta")
    End Sub
#End Region

End Class
