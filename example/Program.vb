Imports HPA100_16

''' <summary>
''' Prints the factory defaults of the three blocks as address=value, then writes the manufacturer
''' and specification texts from the command line and prints what is read back.
''' </summary>
Module Program

    Sub Main(args As String())
        SetInitvalue()
        For Each block In {BigConfig_Module, BigConfig_Battery, BigConfig_Protect}
            For i = 0 To block.ConfigList.Count - 1
                Console.WriteLine((block.Address + i) & "=" & block.ConfigList(i).IndataValue)
            Next
        Next

        string2Config(If(args.Length > 0, args(0), Nothing), BigConfig_Module, Config_Module.BMS制造商1)
        string2Config(If(args.Length > 1, args(1), Nothing), BigConfig_Module, Config_Module.BMS规格1)
        Console.WriteLine("Manufacturer: " & stringFromConfig(BigConfig_Module, Config_Module.BMS制造商1))
        Console.WriteLine("Specification: " & stringFromConfig(BigConfig_Module, Config_Module.BMS规格1))
    End Sub

End Module
