' Post-build tool for the System.Data.OleDb stand-in: in every .dll/.exe of a folder, points the type references of namespace System.Data.OleDb that lie in System.Data at the stand-in assembly System.Data.OleDb, then checks that the stand-in has every OleDb member those assemblies use.
Imports System.IO
Imports Mono.Cecil
Imports Mono.Cecil.Cil

Module Program

    Private Const StandInName As String = "System.Data.OleDb"

    ''' <summary>
    ''' Usage: Retarget.exe FOLDER. The folder must hold System.Data.OleDb.dll (the stand-in).
    ''' A file is written only when something changed, so a second run changes nothing. Exit code 1
    ''' (with MSBuild-style error lines) when an assembly uses an OleDb type or member the
    ''' stand-in lacks, which would otherwise fail only at run time.
    ''' </summary>
    Function Main(args As String()) As Integer
        If args.Length <> 1 OrElse Not Directory.Exists(args(0)) Then
            Console.Error.WriteLine("usage: Retarget.exe FOLDER")
            Return 2
        End If
        Dim folder As String = Path.GetFullPath(args(0))
        Dim standInFile As String = Path.Combine(folder, StandInName & ".dll")
        If Not File.Exists(standInFile) Then
            Console.WriteLine("Retarget : error OLEDB001: {0} is missing.", standInFile)
            Return 1
        End If

        Dim standIn As AssemblyNameDefinition
        Using a = AssemblyDefinition.ReadAssembly(New MemoryStream(File.ReadAllBytes(standInFile)))
            standIn = a.Name
        End Using

        Dim failed As Boolean = False
        Using resolver As New DefaultAssemblyResolver
            resolver.AddSearchDirectory(folder)
            For Each asmFile In Directory.GetFiles(folder).Where(Function(f) f.EndsWith(".dll", StringComparison.OrdinalIgnoreCase) OrElse f.EndsWith(".exe", StringComparison.OrdinalIgnoreCase)).OrderBy(Function(f) f)
                If Path.GetFileName(asmFile).Equals(StandInName & ".dll", StringComparison.OrdinalIgnoreCase) Then Continue For
                If Not RetargetFile(asmFile, standIn, resolver) Then failed = True
            Next
        End Using
        Return If(failed, 1, 0)
    End Function

    ''' <summary>Retargets one file in place; False when it uses OleDb members the stand-in lacks.</summary>
    Private Function RetargetFile(asmFile As String, standIn As AssemblyNameDefinition, resolver As IAssemblyResolver) As Boolean
        Dim pdb As String = Path.ChangeExtension(asmFile, ".pdb")
        Dim m As ModuleDefinition = Nothing
        Dim withSymbols As Boolean = IO.File.Exists(pdb)
        Try
            m = Read(asmFile, pdb, withSymbols, resolver)
        Catch ex As BadImageFormatException
            Return True
        Catch ex As Exception When withSymbols
            ' Symbols that do not match are left alone; the module is read without them.
            withSymbols = False
            m = Read(asmFile, pdb, False, resolver)
        End Try

        Using m
            If Not m.AssemblyReferences.Any(Function(r) r.Name = "System.Data" OrElse r.Name = StandInName) Then Return True

            Dim target As AssemblyNameReference = m.AssemblyReferences.FirstOrDefault(Function(r) r.Name = StandInName)
            Dim changed As Boolean = False
            For Each t In m.GetTypeReferences()
                Dim scope = TryCast(t.Scope, AssemblyNameReference)
                If t.Namespace = StandInName AndAlso scope IsNot Nothing AndAlso scope.Name = "System.Data" Then
                    If target Is Nothing Then
                        target = New AssemblyNameReference(StandInName, standIn.Version)
                        m.AssemblyReferences.Add(target)
                    End If
                    t.Scope = target
                    changed = True
                End If
            Next

            If changed Then
                Dim tmp As String = asmFile & ".retarget.tmp"
                Dim wp As New WriterParameters
                If withSymbols Then
                    wp.WriteSymbols = True
                    wp.SymbolWriterProvider = New PortablePdbWriterProvider
                End If
                Using fs As New FileStream(tmp, FileMode.Create, FileAccess.ReadWrite)
                    Using ps As Stream = If(withSymbols, New FileStream(tmp & ".pdb", FileMode.Create, FileAccess.ReadWrite), Nothing)
                        wp.SymbolStream = ps
                        m.Write(fs, wp)
                    End Using
                End Using
                ' Replacing (not overwriting) the file leaves any process that has the old one
                ' open undisturbed.
                Replace(tmp, asmFile)
                If withSymbols Then Replace(tmp & ".pdb", pdb)
                Console.WriteLine("Retarget: {0}: System.Data.OleDb now points at the stand-in.", Path.GetFileName(asmFile))
            End If

            If target Is Nothing Then Return True
            Dim missing As New SortedSet(Of String)
            For Each t In m.GetTypeReferences().Where(Function(x) IsStandIn(x))
                If Resolves(Function() t.Resolve()) Then Continue For
                missing.Add("type " & t.FullName)
            Next
            For Each r In m.GetMemberReferences()
                If Not IsStandIn(r.DeclaringType) Then Continue For
                If Resolves(Function() r.Resolve()) Then Continue For
                missing.Add(r.FullName)
            Next
            For Each name In missing
                Console.WriteLine("Retarget : error OLEDB002: {0} uses {1}, which the OleDb stand-in (stubs/OleDb) lacks.", Path.GetFileName(asmFile), name)
            Next
            Return missing.Count = 0
        End Using
    End Function

    Private Function Read(asmFile As String, pdb As String, withSymbols As Boolean, resolver As IAssemblyResolver) As ModuleDefinition
        Dim rp As New ReaderParameters With {.AssemblyResolver = resolver, .InMemory = True, .ReadSymbols = withSymbols}
        If withSymbols Then
            rp.SymbolStream = New MemoryStream(IO.File.ReadAllBytes(pdb))
            rp.SymbolReaderProvider = New PortablePdbReaderProvider
        End If
        Return ModuleDefinition.ReadModule(New MemoryStream(IO.File.ReadAllBytes(asmFile)), rp)
    End Function

    Private Function IsStandIn(t As TypeReference) As Boolean
        Do While t IsNot Nothing AndAlso (t.IsNested OrElse TypeOf t Is TypeSpecification)
            t = If(TypeOf t Is TypeSpecification, DirectCast(t, TypeSpecification).ElementType, t.DeclaringType)
        Loop
        Dim scope = TryCast(t?.Scope, AssemblyNameReference)
        Return scope IsNot Nothing AndAlso scope.Name = StandInName
    End Function

    Private Function Resolves(resolve As Func(Of Object)) As Boolean
        Try
            Return resolve() IsNot Nothing
        Catch ex As AssemblyResolutionException
            Return False
        End Try
    End Function

    Private Sub Replace(source As String, destination As String)
        If IO.File.Exists(destination) Then IO.File.Delete(destination)
        IO.File.Move(source, destination)
    End Sub

End Module
