''' <summary>
''' The job Service1 creates for every task when the Distiller host is available. It is a clsJob
''' whose Distiller hooks (clsJob.9.vb: InitialiseDistiller, CreateNewDistillerEntries,
''' ImportDistiller, ServiceDistiller, UpdateDistillerSearchStatus, DistillerQuantitateInit,
''' DistillerQuantitateService, DestroyDistillerObjects) are overridden here; until they are, it
''' runs tasks without the Distiller import filter exactly as clsJob does.
''' </summary>
Friend Class clsDistillerJob
    Inherits clsJob
End Class
