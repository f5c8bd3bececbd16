' Used by the AxULV stand-in (ULView.vb): writes the camera's JPEG frames as a Motion-JPEG
' video, a RIFF AVI 1.0 file (hdrl/avih, one 'vids' stream 'MJPG', movi with '00dc' chunks and an
' idx1 index) that common players read. Frame counts, sizes and the index are written on Close.
Friend NotInheritable Class AviWriter
    Private Const MoviStart As Integer = 220            ' offset of 'movi': RIFF 12 + LIST hdrl 200 + 8
    Private ReadOnly m_File As IO.FileStream
    Private ReadOnly m_Out As IO.BinaryWriter
    Private ReadOnly m_MicroSecPerFrame As Integer
    Private ReadOnly m_Index As New List(Of Integer)    ' offset from 'movi' and size of each frame
    Private m_Width, m_Height, m_MaxFrame As Integer

    ''' <summary>Creates the file (a new one) and writes the headers; throws when that fails.</summary>
    Friend Sub New(ByVal path As String, ByVal microSecPerFrame As Integer)
        m_MicroSecPerFrame = microSecPerFrame
        m_File = New IO.FileStream(path, IO.FileMode.CreateNew, IO.FileAccess.ReadWrite)
        m_Out = New IO.BinaryWriter(m_File)
        Try
            WriteHeaders()
            m_Out.Flush()
        Catch ex As Exception
            Abandon()
            IO.File.Delete(path)
            Throw
        End Try
    End Sub

    ''' <summary>Bytes the file has once closed (the index included).</summary>
    Friend ReadOnly Property Length As Long
        Get
            Return m_File.Length + 8 + 8L * m_Index.Count
        End Get
    End Property

    ''' <summary>Appends one JPEG as a '00dc' chunk; the first frame sets the picture size.</summary>
    Friend Sub AddFrame(ByVal jpeg As Byte(), ByVal width As Integer, ByVal height As Integer)
        If m_Width = 0 Then m_Width = width : m_Height = height
        m_Index.Add(CInt(m_File.Position) - MoviStart)
        m_Index.Add(jpeg.Length)
        FourCC("00dc")
        m_Out.Write(jpeg.Length)
        m_Out.Write(jpeg)
        If jpeg.Length Mod 2 = 1 Then m_Out.Write(CByte(0))
        m_Out.Flush()
        m_MaxFrame = Math.Max(m_MaxFrame, jpeg.Length)
    End Sub

    ''' <summary>Writes the index, fills in the headers and closes the file.</summary>
    Friend Sub Close()
        Try
            Dim moviEnd As Long = m_File.Position
            FourCC("idx1")
            m_Out.Write(8 * m_Index.Count)
            For i As Integer = 0 To m_Index.Count - 1 Step 2
                FourCC("00dc")
                Dwords(&H10, m_Index(i), m_Index(i + 1))            ' AVIIF_KEYFRAME, offset, size
            Next
            Dim fileEnd As Long = m_File.Position
            m_File.Position = 0
            WriteHeaders()
            m_File.Position = 4
            m_Out.Write(CInt(fileEnd - 8))
            m_File.Position = MoviStart - 4
            m_Out.Write(CInt(moviEnd - MoviStart))
            m_Out.Flush()
        Finally
            m_Out.Close()
        End Try
    End Sub

    ''' <summary>Closes as far as possible and ignores errors (after a write failed, or on Stop).</summary>
    Friend Sub Abandon()
        Try
            Close()
        Catch ex As Exception
            Try
                m_File.Dispose()
            Catch ignored As Exception
            End Try
        End Try
    End Sub

    Private Sub WriteHeaders()
        Dim frames As Integer = m_Index.Count \ 2, fps As Integer = Math.Max(1, 1000000 \ m_MicroSecPerFrame)
        FourCC("RIFF") : Dwords(0) : FourCC("AVI ")
        FourCC("LIST") : Dwords(192) : FourCC("hdrl")
        ' MainAVIHeader: µs per frame, max bytes/s, padding, flags AVIF_HASINDEX, frames, initial
        ' frames, streams, suggested buffer size, width, height, 4 reserved.
        FourCC("avih") : Dwords(56, m_MicroSecPerFrame, m_MaxFrame * fps, 0, &H10, frames, 0, 1, m_MaxFrame + 8, m_Width, m_Height, 0, 0, 0, 0)
        FourCC("LIST") : Dwords(116) : FourCC("strl")
        ' AVIStreamHeader 'vids' 'MJPG': flags, priority+language, initial frames, scale, rate,
        ' start, length, suggested buffer size, quality -1, sample size, rcFrame (4 shorts).
        FourCC("strh") : Dwords(56) : FourCC("vids") : FourCC("MJPG")
        Dwords(0, 0, 0, 1, fps, 0, frames, m_MaxFrame + 8, -1, 0, 0, m_Width Or (m_Height << 16))
        ' BITMAPINFOHEADER: size, width, height, planes 1 + 24 bits, 'MJPG', image size, 4 zeros.
        FourCC("strf") : Dwords(40, 40, m_Width, m_Height, 1 Or (24 << 16)) : FourCC("MJPG")
        Dwords(m_Width * m_Height * 3, 0, 0, 0, 0)
        FourCC("LIST") : Dwords(4) : FourCC("movi")
    End Sub

    Private Sub Dwords(ParamArray values As Integer())
        For Each value As Integer In values
            m_Out.Write(value)
        Next
    End Sub

    Private Sub FourCC(ByVal code As String)
        m_Out.Write(Text.Encoding.ASCII.GetBytes(code))
    End Sub
End Class
