Imports System.Collections
Imports System.ComponentModel
Imports System.Drawing
Imports System.IO
Imports System.Linq
Imports System.Runtime.Serialization
Imports PenProfiler
Imports PenProfiler.Tests.StandardJobTests

''' <summary>
''' The CLO panels and what they rest on: the encrypted CLO files, the parameters panel, the
''' results table and the coordinates reader.
''' </summary>
<Collection("Program")>
Public Class CloPanelTests

    ''' <summary>
    ''' Checks the CLO-side pieces one behaviour at a time: the encrypted file round trip and key
    ''' generation, the parameters panel's text, the results table's USB buttons, designer
    ''' serialization and background bitmap, and the coordinates reader's file handling. Private
    ''' members such as OnPaintBackground and the img field are reached through the reflection
    ''' helpers imported from StandardJobTests, so no window has to be shown. Key is an eight-byte
    ''' array built from ASCII text and is used for both encrypting and decrypting, so a refusal in
    ''' the round trip comes from what the file holds, not from a key mismatch.
    ''' </summary>
    Private Shared ReadOnly Key As Byte() = System.Text.Encoding.ASCII.GetBytes("PenProf1")

    <Fact>
    Public Sub EncryptedFile_HoldingATypeCloFilesNeverHold_IsRefused()
        ' GetTempFileName already creates the file, and the Finally deletes it whether or not the
        ' assertion passes.
        Dim file As String = Path.GetTempFileName()
        Try
            ' The payload is a Point inside an ArrayList, and decryption is expected to throw
            ' SerializationException, so the reading side deserializes the payload and refuses
            ' this type rather than returning it.
            Encryptor.EncryptFile(file, New ArrayList From {New Point(3, 4)}, Key)
            Assert.Throws(Of SerializationException)(Function() Encryptor.DecryptFile(file, Key))
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub GeneratedKeyText_KeepsTheKeysBytesAbove127()
        ' Sixteen keys are drawn so that at least one is very likely to contain a byte above 127,
        ' and each key's text must hold exactly eight characters.
        Dim keys As String() = Enumerable.Range(0, 16).Select(Function(i) Encryptor.GenerateKey()).ToArray()
        Assert.All(keys, Sub(k) Assert.Equal(8, k.Length))
        ' This passes if any single key has a character with a code above 127, which a conversion
        ' through 7-bit ASCII could not produce.
        Assert.Contains(keys, Function(k) k.Any(Function(c) AscW(c) > 127))
    End Sub

    <Fact>
    Public Sub OpticText_ReadsBackWhatIsSet()
        Using panel As New CloParametersPanel()
            panel.OpticText = "Asymmetric road"
            Assert.Equal("Asymmetric road", panel.OpticText)
        End Using
    End Sub

    ''' <summary>
    ''' Builds a ten-column results row in which only the third column, the row type, varies between
    ''' "CLO" and "STANDARD".
    ''' </summary>
    Private Shared Function Row(ByVal type As String) As String()
        Return {"Street S", "C101E", type, "-", "lm/price", "56", "2713", "19.57%", "350", ""}
    End Function

    <Fact>
    Public Sub UsbButtons_SwitchWithAStandardRowInTheTable()
        Using table As New CloResultsTable()
            table.Add(Row("CLO"))
            table.Add(Row("STANDARD"))
            ' Row 0 is the CLO row: its button must follow UsbButtonEnabled, and then the table's
            ' own Enabled = False must reach it too.
            table.UsbButtonEnabled = True
            Assert.True(table.GetUsbButtonControl(0).Enabled)
            table.Enabled = False
            Assert.False(table.GetUsbButtonControl(0).Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub HiddenUsbColumn_IsKeptByTheDesigner()
        Using table As New CloResultsTable()
            ' ShouldSerializeValue returns True only when the value differs from the property's
            ' default or its ShouldSerialize method says so, so a hidden column is written into
            ' the designer code instead of being dropped.
            table.UsbButtonVisible = False
            Assert.True(TypeDescriptor.GetProperties(table)("UsbButtonVisible").ShouldSerializeValue(table))
        End Using
    End Sub

    <Fact>
    Public Sub BackgroundPaint_ReleasesThePreviousBitmap()
        ' A bitmap the size of the table gives OnPaintBackground a surface to draw on without the
        ' table ever being shown.
        Using table As New CloResultsTable(), bmp As New Bitmap(table.Width, table.Height), g As Graphics = Graphics.FromImage(bmp)
            CallMethod(table, "OnPaintBackground", New PaintEventArgs(g, table.ClientRectangle))
            Dim first As Bitmap = GetField(table, "img")
            CallMethod(table, "OnPaintBackground", New PaintEventArgs(g, table.ClientRectangle))
            ' Reading Width on a disposed GDI+ Bitmap throws ArgumentException, which is how the
            ' test sees that the second paint disposed the first cached bitmap.
            Assert.Throws(Of ArgumentException)(Function() first.Width)
        End Using
    End Sub

    <Fact>
    Public Sub CoordinatesFile_IsReleasedOnceLoaded()
        Dim file As String = Path.GetTempFileName()
        ' One place line: name, latitude and longitude separated by </td>, with &deg; before the
        ' minutes; it should produce exactly one control in the panel.
        IO.File.WriteAllLines(file, {"1", "Roma</td>41&deg;54'N</td>12&deg;29'E"})
        Using reader As New LatLngReader(), panel As New FlowLayoutPanel()
            Assert.True(reader.LoadFile(file, panel))
            Assert.Equal(1, panel.Controls.Count)
            ' Opening with FileShare.None fails with an IOException while any handle is still
            ' open, so success here, before the reader is disposed, shows that LoadFile already
            ' closed the file.
            IO.File.Open(file, FileMode.Open, FileAccess.ReadWrite, FileShare.None).Dispose()
        End Using
        IO.File.Delete(file)
    End Sub

End Class
