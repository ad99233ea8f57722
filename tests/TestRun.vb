' The test classes run one after another: run side by side, Mono's runtime now and then crashed
' (SIGSEGV) while several test threads loaded and compiled the program's types at once, and the
' classes share the program's globals (UsrInfo, LocalDataPath, System_Serial).
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
