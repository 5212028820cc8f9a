' Form1 はフォームを 1 つずつ開くので、テストは並列に走らせない
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
