''' <summary>
''' Builds a roof geometry for a Fire Dynamics Simulator (FDS) input from the size and shape values
''' in My.Settings, then runs it. GenerateFDS joins the header, the mesh record and one OBST record
''' per roof column. GetZCell computes each column's roof height, and Lower and Upper compute its x
''' and y cell bounds. LoadFDSandSmokeView writes that text to disk and starts FDS, then Smokeview,
''' through a batch file.
''' </summary>
Module modMainProcedures
    ''' <summary>
    ''' The sections go out in order: header, a zero-length run (T_END=0.0), the mesh, the roof
    ''' obstructions, then the closing TAIL record.
    ''' </summary>
    Public Function GenerateFDS() As String
        Dim str As String = "&HEAD CHID='Roof'/" & vbCrLf
        str &= "&TIME T_END=0.0/" & vbCrLf

        str &= GenerateMesh() & vbCrLf
        str &= GenerateObstructions() & vbCrLf
        str &= "&TAIL /" & vbCrLf
        Return str
    End Function

    Private Function GenerateMesh() As String
        Dim str As String
        Try
            With My.Settings
                ' Each cell count is the extent divided by Cell, converted to Integer with
                ' rounding. For example, Length 10 with Cell 0.4 gives IJK x = 25.
                Dim iX As Integer = .Length / .Cell, iY As Integer = .Width / .Cell, iZ As Integer = .Height / .Cell
                ' Invariant culture keeps a period as the decimal mark, so a bound prints as 12.5
                ' and not 12,5 under a comma locale.
                Dim xb As String = "0.0," & .Length.ToString(Globalization.CultureInfo.InvariantCulture), yb As String = "0.0," & .Width.ToString(Globalization.CultureInfo.InvariantCulture), zb As String = "0.0," & .Height.ToString(Globalization.CultureInfo.InvariantCulture)
                str = "&MESH ID='Atrium', IJK=" & iX & "," & iY & "," & iZ & ", XB=" & xb & "," & yb & "," & zb & "/"
            End With
        Catch ex As Exception
        End Try
        Return str
    End Function

    Private Function GenerateObstructions() As String
        Dim str As String = "", X As String, Y As String, z As String
        With My.Settings
            ' One column and row per mesh cell, as the bounds are inclusive.
            For I As Integer = 0 To .Length / .Cell - 1
                X = Lower(I) & "," & Upper(I)
                For J As Integer = 0 To .Width / .Cell - 1
                    Y = Lower(J) & "," & Upper(J)
                    ' The "bottom,top" heights from GetZCell complete the six XB bounds of this
                    ' column's slab.
                    z = GetZCell(I, J)
                    ' A NaN height formats as the text "NaN", so cells whose height cannot be
                    ' computed get no obstruction.
                    If z.Contains("NaN") = False Then
                        str &= "&OBST ID='Roof', XB=" & X & "," & Y & "," & z
                        str &= "/" & vbCrLf
                    End If
                Next

            Next
        End With
        Return str
    End Function

    Public Function GetZCell(ByVal I As Integer, ByVal J As Integer) As String
        ' Heights are taken at the cell centre. With Cell 0.5 and I = 3, X = 1.75.
        Dim X As Single = I * My.Settings.Cell + My.Settings.Cell / 2
        Dim Y As Single = J * My.Settings.Cell + My.Settings.Cell / 2
        Dim h, m, z As Single
        h = 0.0
        With My.Settings
            ' The plan is split by x_max, Length - x_max, y_max and Width - y_max into edge bands,
            ' corners and a centre. The first matching branch wins, so a centre on a boundary
            ' takes the earlier branch. In a band, height = z_max - (z_max - z_min) * (d /
            ' x_max)^Slope, where d is the distance from the band's inner edge, floored at z_min.
            ' For example, z_min 2, z_max 6, x_max 4, Slope 2 and X = 2 give 6 - 4 * 4/16 = 5.
            ' Corners take the lower of the two band heights.
            If (X <= .x_max) And (Y <= .y_max) Then
                m = 1 / Math.Pow(.y_max, .Slope)
                h = Math.Max(.z_max - (.z_max - .z_min) * m * Math.Pow(.y_max - Y, .Slope), .z_min)
                m = 1 / Math.Pow(.x_max, .Slope)
                z = Math.Max(.z_max - (.z_max - .z_min) * m * Math.Pow(.x_max - X, .Slope), .z_min)
                h = Math.Min(h, z)
            ElseIf (X >= .x_max) And (Y <= .y_max) And (X <= .Length - .x_max) Then
                m = 1 / Math.Pow(.y_max, .Slope)
                h = Math.Max(.z_max - (.z_max - .z_min) * m * Math.Pow(.y_max - Y, .Slope), .z_min)
            ElseIf (Y <= .y_max) And (X >= .Length - .x_max) Then
                m = 1 / Math.Pow(.y_max, .Slope)
                z = Math.Max(.z_max - (.z_max - .z_min) * m * Math.Pow(.y_max - Y, .Slope), .z_min)
                m = 1 / Math.Pow(.x_max, .Slope)
                ' Abs measures d from the far band's inner edge, so d = x_max at X = Length gives
                ' z_min, matching the near wall.
                h = Math.Max(.z_max - (.z_max - .z_min) * m * Math.Pow(Math.Abs(.Length - .x_max - X), .Slope), .z_min)
                h = Math.Min(z, h)
            ElseIf (X <= .x_max) And (Y >= .y_max) And (Y < .Width - .y_max) Then
                m = 1 / Math.Pow(.x_max, .Slope)
                h = Math.Max(.z_max - (.z_max - .z_min) * m * Math.Pow(.x_max - X, .Slope), .z_min)
            ElseIf (X >= .x_max) And (X <= .Length - .x_max) And (Y >= .y_max) And (Y <= .Width - .y_max) Then
                ' The centre stays flat, one cell below z_max. If no branch matches, h keeps its
                ' starting 0.
                h = .z_max - My.Settings.Cell
            ElseIf (X >= .Length - .x_max) And (Y >= .y_max) And (Y < .Width - .y_max) Then
                m = 1 / Math.Pow(.x_max, .Slope)
                h = Math.Max(.z_max - (.z_max - .z_min) * m * Math.Pow(Math.Abs(.Length - .x_max - X), .Slope), .z_min)
            ElseIf (X <= .x_max) And (Y >= .Width - .y_max) Then
                m = 1 / Math.Pow(.x_max, .Slope)
                z = Math.Max(.z_max - (.z_max - .z_min) * m * Math.Pow(.x_max - X, .Slope), .z_min)
                m = 1 / Math.Pow(.y_max, .Slope)
                h = Math.Max(.z_max - (.z_max - .z_min) * m * Math.Pow(Math.Abs(.Width - .y_max - Y), .Slope), .z_min)
                h = Math.Min(z, h)
            ElseIf (X >= .x_max) And (X <= .Length - .x_max) And (Y >= .Width - .y_max) Then
                m = 1 / Math.Pow(.y_max, .Slope)
                h = Math.Max(.z_max - (.z_max - .z_min) * m * Math.Pow(Math.Abs(.Width - .y_max - Y), .Slope), .z_min)
            ElseIf (X >= .Length - .x_max) And (Y >= .Width - .y_max) Then
                m = 1 / Math.Pow(.x_max, .Slope)
                z = Math.Max(.z_max - (.z_max - .z_min) * m * Math.Pow(Math.Abs(.Length - .x_max - X), .Slope), .z_min)
                m = 1 / Math.Pow(.y_max, .Slope)
                h = Math.Max(.z_max - (.z_max - .z_min) * m * Math.Pow(Math.Abs(.Width - .y_max - Y), .Slope), .z_min)
                h = Math.Min(z, h)
            End If
        End With

        ' Int truncates Thickness, so Thickness 2.7 with Cell 0.5 gives a slab 1.0 tall, for
        ' example "5.00,6.00".
        Return h.ToString("0.00", Globalization.CultureInfo.InvariantCulture) & "," & (h + My.Settings.Cell * Int(My.Settings.Thickness)).ToString("0.00", Globalization.CultureInfo.InvariantCulture)
    End Function

    Public Function Lower(ByVal IJK As Integer) As String
        Dim cellSize As Single = My.Settings.Cell
        ' Lower and Upper give the cell's start and end. With Cell 0.25 and IJK 3, they give 0.75
        ' and 1.00.
        Return (IJK * cellSize).ToString("0.00", Globalization.CultureInfo.InvariantCulture)

    End Function

    Public Function Upper(ByVal IJK As Integer) As String
        Dim cellSize As Single = My.Settings.Cell
        Return (IJK * cellSize + cellSize).ToString("0.00", Globalization.CultureInfo.InvariantCulture)
    End Function

    Public Sub LoadFDSandSmokeView(ByVal FDSText As String)
        Dim Path As String = My.Application.Info.DirectoryPath
        Dim fdsPath As String = Path & "\Roof.fds"
        Dim smvPath As String = Path & "\Roof.smv"

        ' Both files are removed first, so any Roof.smv found later comes from this run.
        If My.Computer.FileSystem.FileExists(fdsPath) Then My.Computer.FileSystem.DeleteFile(fdsPath)
        If My.Computer.FileSystem.FileExists(smvPath) Then My.Computer.FileSystem.DeleteFile(smvPath)

        System.IO.File.WriteAllText(fdsPath, FDSText)

        Dim FDS As String

        ' mpiexec runs a single FDS process with one OpenMP thread. The paths are quoted so spaces
        ' in the folder name survive. The batch runs its lines in order, so Smokeview opens after
        ' fds returns.
        FDS = "mpiexec -n 1 -env OMP_NUM_THREADS 1 fds """ & fdsPath & """"
        FDS &= vbCrLf & "Smokeview """ & smvPath & """"

        System.IO.File.WriteAllText(Path & "\fdsStarter.bat", FDS)

        Process.Start(Path & "\fdsStarter.bat")

        ' The .fds file is also started itself, apart from the batch run.
        Process.Start(fdsPath)
    End Sub

End Module
