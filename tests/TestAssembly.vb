' The program keeps its state in globals (gdbTrab, gAsyncCmmdSend, frmMain): the tests run one at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>
