Partial Module Acces_Donnees
    ''' <summary>
    ''' The modules that Communication.TableauOperations.vb names through "Imports Acces_Donnees.ListeModule".
    ''' </summary>
    Friend ReadOnly Property ModuleTransmission As clsModuleTransmission
        Get
            Return ListeModule.ModuleTransmission
        End Get
    End Property

    Friend ReadOnly Property ModuleSociete As clsModuleSociete
        Get
            Return ListeModule.ModuleSociete
        End Get
    End Property
End Module
