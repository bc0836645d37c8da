' Keeps one module-wide stack of strings in a 1-based array that grows on demand, and saves it to
' or reloads it from a fixed file in the shared documents folder. Every routine works on the
' shared Items, Capacity and Count.
Imports App.Interop.GdiNative
Imports WBFTypes_5

Namespace App.Stacking
    Friend Module StringStack

        Const GrowthFactor As Double = 0.1
        Const MinimumGrowth As Short = 10
        Public Items() As String
        ''' <summary>
        ''' Count is also the index of the top item; slot 0 is never used.
        ''' </summary>
        Public Capacity, Count As Short

        Public Sub Initialize(ByRef newCapacity As Short)
            Capacity = newCapacity
            ReDim Items(Capacity)
        End Sub

        Public Sub Reset()
            Capacity = 0
            Count = 0
            Erase Items
        End Sub

        Public Sub Push(ByRef item As String)
            Count = Count + 1
            If Count > Capacity Then
                Grow()
            End If
            Items(Count) = item
        End Sub

        Public Function Pop() As String
            Dim item As String
            item = Items(Count)
            Count = Count - 1
            Pop = item
        End Function

        Public Sub Grow()
            Dim increment As Short
            ' Push has already raised Count: Count 150 gives increment 15 and Capacity 165, while
            ' any Count below 100 gets the minimum of 10.
            increment = CShort(GrowthFactor * Count)
            If increment < MinimumGrowth Then increment = MinimumGrowth
            Capacity = Count + increment
            ReDim Preserve Items(Capacity)
        End Sub

        Public Sub SaveToFile()
            Dim item As String
            FileOpen(1, Environment.GetFolderPath(Environment.SpecialFolder.CommonDocuments) & "\Writer's Blocks\ATBStack.dat", OpenMode.Output)
            While GetCount() > 0
                item = Pop()
                WriteLine(1, item)
            End While
            FileClose(1)
        End Sub

        Public Sub LoadFromFile()
            Dim line As String
            Dim first As Short
            first = Count + 1
            FileOpen(1, Environment.GetFolderPath(Environment.SpecialFolder.CommonDocuments) & "\Writer's Blocks\ATBStack.dat", OpenMode.Input)
            While Not EOF(1)
                Input(1, line)

                ' The file lists the items top first, so they are pushed in file order and then
                ' turned round, which puts the saved top back on top.
                Push(line)
            End While
            FileClose(1)
            ' With 2 items already held and a file of C, B, A, first is 3, the lines land in slots
            ' 3 to 5, and reversing those 3 leaves C on top.
            If Count > first Then Array.Reverse(Items, first, Count - first + 1)
        End Sub

        Public Function GetCount() As Short
            GetCount = Count
        End Function

        Public Sub DuplicateItems()
            Dim index As Short
            ' The loop bound is read once, so n items become 2n: A, B turns into A, B, A, B.
            For index = 1 To GetCount()
                Push(Items(index))
            Next
        End Sub

    End Module
End Namespace
