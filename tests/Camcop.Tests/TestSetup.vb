' Tests drive real devices, threads and the shared CamerasPack folder: run them one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
