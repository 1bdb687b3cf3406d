' The tests share one running site and one database, and some change the store's settings for a while.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
