' Every test drives the one program on one thread with one registry: none runs beside another.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>
