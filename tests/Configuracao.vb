' Every test drives the one started site, and the order tests share a till's cart: one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
