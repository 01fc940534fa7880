Namespace Resources

    ''' <summary>
    ''' Stand-in for the program's hidden string table: every entry returns String.Empty. The
    ''' strings stay hidden, so whatever an empty entry stops stays stopped.
    ''' </summary>
    Public Module StringTable
        ''' <summary>
        ''' Module members are implicitly Shared, so each of these values is set once, when the
        ''' module is first used, and every later read returns that same value without building it
        ''' again.
        ''' </summary>
        Public ReadOnly Property GetString5 As String = String.Empty
        ''' <summary>
        ''' A ReadOnly auto-property can be assigned only in its initializer or in a Shared Sub New
        ''' of the module, and an assignment anywhere else does not compile, so changing a value
        ''' means editing its initializer here.
        ''' </summary>
        Public ReadOnly Property GetString35 As String = String.Empty
        ''' <summary>
        ''' These are properties, not Const fields, so none can appear in a constant expression such
        ''' as a Const declaration or an attribute argument, though ordinary expressions and Select
        ''' Case labels accept them.
        ''' </summary>
        Public ReadOnly Property GetString69 As String = String.Empty
        Public ReadOnly Property GetString70 As String = String.Empty
        Public ReadOnly Property GetString71 As String = String.Empty
        Public ReadOnly Property GetString72 As String = String.Empty
        Public ReadOnly Property GetString73 As String = String.Empty
        Public ReadOnly Property GetString74 As String = String.Empty
        Public ReadOnly Property GetString75 As String = String.Empty
        Public ReadOnly Property GetString76 As String = String.Empty
        Public ReadOnly Property GetString77 As String = String.Empty
        Public ReadOnly Property GetString78 As String = String.Empty
        Public ReadOnly Property GetString79 As String = String.Empty
        Public ReadOnly Property GetString80 As String = String.Empty
        Public ReadOnly Property GetString81 As String = String.Empty
        Public ReadOnly Property GetString82 As String = String.Empty
        Public ReadOnly Property GetString83 As String = String.Empty
        Public ReadOnly Property GetString84 As String = String.Empty
        Public ReadOnly Property GetString85 As String = String.Empty
        Public ReadOnly Property GetString86 As String = String.Empty
        Public ReadOnly Property GetString87 As String = String.Empty
        ''' <summary>
        ''' No member takes a number: each entry is reached only by its own name, so code that has
        ''' to pick one from a number worked out at run time must map that number to a name itself,
        ''' for example with Select Case.
        ''' </summary>
        Public ReadOnly Property GetString88 As String = String.Empty
        Public ReadOnly Property GetString89 As String = String.Empty
        Public ReadOnly Property GetString90 As String = String.Empty
        Public ReadOnly Property GetString91 As String = String.Empty
        Public ReadOnly Property GetString92 As String = String.Empty
        Public ReadOnly Property GetString93 As String = String.Empty
        Public ReadOnly Property GetString94 As String = String.Empty
        Public ReadOnly Property GetString95 As String = String.Empty
        Public ReadOnly Property GetString96 As String = String.Empty
        Public ReadOnly Property GetString97 As String = String.Empty
        Public ReadOnly Property GetString98 As String = String.Empty
        Public ReadOnly Property GetString99 As String = String.Empty
        Public ReadOnly Property GetString100 As String = String.Empty
        Public ReadOnly Property GetString101 As String = String.Empty
        Public ReadOnly Property GetString102 As String = String.Empty
        Public ReadOnly Property GetString103 As String = String.Empty
        Public ReadOnly Property GetString104 As String = String.Empty
        Public ReadOnly Property GetString105 As String = String.Empty
        Public ReadOnly Property GetString106 As String = String.Empty
        Public ReadOnly Property GetString107 As String = String.Empty
        Public ReadOnly Property GetString108 As String = String.Empty
        Public ReadOnly Property GetString109 As String = String.Empty
        Public ReadOnly Property GetString110 As String = String.Empty
        Public ReadOnly Property GetString111 As String = String.Empty
        Public ReadOnly Property GetString112 As String = String.Empty
        Public ReadOnly Property GetString113 As String = String.Empty
        Public ReadOnly Property GetString114 As String = String.Empty
        Public ReadOnly Property GetString115 As String = String.Empty
        Public ReadOnly Property GetString116 As String = String.Empty
        Public ReadOnly Property GetString117 As String = String.Empty
        Public ReadOnly Property GetString118 As String = String.Empty
        Public ReadOnly Property GetString119 As String = String.Empty
        Public ReadOnly Property GetString120 As String = String.Empty
        Public ReadOnly Property GetString121 As String = String.Empty
        Public ReadOnly Property GetString122 As String = String.Empty
        Public ReadOnly Property GetString123 As String = String.Empty
        Public ReadOnly Property GetString124 As String = String.Empty
        Public ReadOnly Property GetString125 As String = String.Empty
        Public ReadOnly Property GetString126 As String = String.Empty
        Public ReadOnly Property GetString127 As String = String.Empty
        Public ReadOnly Property GetString128 As String = String.Empty
        ''' <summary>
        ''' Module members are promoted to the enclosing namespace, so code that imports it can
        ''' write GetString220 alone, and StringTable.GetString220 names it with its module; if
        ''' another imported module declares the same name, the short form is ambiguous and does not
        ''' compile.
        ''' </summary>
        Public ReadOnly Property GetString220 As String = String.Empty
        Public ReadOnly Property GetString250 As String = String.Empty
        Public ReadOnly Property GetString298 As String = String.Empty
        Public ReadOnly Property GetString309 As String = String.Empty
        ''' <summary>
        ''' The suffixes are only part of each name: nothing in this module orders, counts or
        ''' indexes by them, so adding an entry needs no change to the others, but each name must
        ''' stay unique within the module.
        ''' </summary>
        Public ReadOnly Property GetString427 As String = String.Empty
        Public ReadOnly Property GetString428 As String = String.Empty
        Public ReadOnly Property GetString429 As String = String.Empty
        Public ReadOnly Property GetString430 As String = String.Empty
        Public ReadOnly Property GetString431 As String = String.Empty
        Public ReadOnly Property GetString432 As String = String.Empty
        Public ReadOnly Property GetString433 As String = String.Empty
        Public ReadOnly Property GetString434 As String = String.Empty
        Public ReadOnly Property GetString435 As String = String.Empty
        Public ReadOnly Property GetString436 As String = String.Empty
        Public ReadOnly Property GetString437 As String = String.Empty
        Public ReadOnly Property GetString438 As String = String.Empty
        Public ReadOnly Property GetString439 As String = String.Empty
        Public ReadOnly Property GetString440 As String = String.Empty
        Public ReadOnly Property GetString441 As String = String.Empty
        ''' <summary>
        ''' Every entry is a String property with no parameters, so reading one just runs its
        ''' getter, which returns the backing field the initializer filled; no lookup, formatting or
        ''' other work happens on a read.
        ''' </summary>
        Public ReadOnly Property GetString442 As String = String.Empty
    End Module

End Namespace
